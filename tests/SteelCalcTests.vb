Imports Es_Pro_2017.My

' Steel take-off (J48 個別S 柱, J49 個別S 梁): the records the 個別S screens save, computed by a
' 鉄骨 run of 演算処理 (Calc_S_Col, Calc_S_Gir, Calc_S_Conclusion).
Public Class SteelCalcTests
    ''' <summary>
    ''' P is the project work folder. Project sets it, and Run and Temp read from it, so Project
    ''' must run first in each test.
    ''' </summary>
    Private P As String
    ''' <summary>
    ''' f is set by Run and is used afterwards by Shut and by the error-list checks, so those must
    ''' follow Run.
    ''' </summary>
    Private f As Form_Operation_execution

    ''' <summary>A project with floors 2F/1F, column C1, beam G1, base BP1, joint J1 and a
    ''' 300×300 H section (94.0 kg/m) added to the sample master.</summary>
    Private Sub Project()
        Dim t As New TestFolder("S")
        P = t.InWork("S")
        ' The 94.0 is the weight per metre the summaries use as 0.094 t/m: for example, 12.000 ×
        ' 0.094 = 1.128 t.
        File.AppendAllLines(Path.Combine(t.Master, "mas_koz_H.dat"), {"材料|鉄骨|H形鋼|SS400|H-300*300*10*15||t|94.0|||"})
        File.AppendAllLines(Path.Combine(t.Master, "mas_koz_PL.dat"), {"材料|鉄骨|鋼板|SS400|PL-25||t|196.0|||標準鋼板|"})
        ' Each floor is 3500, which is the 3.5 m column length the first test expects.
        File.WriteAllLines(Path.Combine(P, "rc_vol_z.dat"), {"2F||3500|120|", "1F||3500|120|"})
        File.WriteAllLines(Path.Combine(P, "Col_Ele_Lst.dat"), {"C1|部材符号|1F|C1|", "C1|柱種別|柱|S||",
            "C1|S母材|H-300*300*10*15||||", "C1|Sﾌﾗﾝｼﾞ工種|SS400||||", "C1|Sｳｴｯﾌﾞ工種|SS400||||"})
        ' The beam's section and grades sit in the second of the three positions; the span-mode
        ' test fills all three.
        File.WriteAllLines(Path.Combine(P, "Gir_Ele_Lst.dat"), {"G1|部材符号|2F|G1|", "G1|梁種別|大梁|S|",
            "G1|S母材||H-300*300*10*15||", "G1|Sﾌﾗﾝｼﾞ工種||SS400||", "G1|Sｳｴｯﾌﾞ工種||SS400||"})
        ' The base plate is 25 thick and 500 × 500, which gives 0.250 m2 of PL-25, and it has four
        ' M24 anchor bolts of length 600.
        File.WriteAllLines(Path.Combine(P, "Bpl_Ele_Lst.dat"), {"BP1|部材符号|", "BP1|BPL|一般|",
            "BP1|BPLｻｲｽﾞ|25|500|500|SS400|", "BP1|ｱﾝｶｰﾎﾞﾙﾄ|M24|600|4|SS400|"})
        ' The joint record carries the flange bolts (M20, 8 sets), PL-12 outer plates of 500 ×
        ' 300, PL-9 inner plates of 500 × 120, the web bolts (M20, 6 sets) and PL-9 web plates of
        ' 300 × 200.
        File.WriteAllLines(Path.Combine(P, "Ste_Jnt_Lst.dat"), {"1|J1|||高力ﾎﾞﾙﾄ|S10T|M20|8|12|500|300|SS400|9|500|120|SS400|高力ﾎﾞﾙﾄ|S10T|M20|6|9|300|200|SS400|"})
    End Sub

    ''' <summary>Saves the records as the 個別S screen does, ticks 鉄骨 in 演算処理 and runs it;
    ''' returns the 個別 集計 lines.</summary>
    Private Function Run(input As String, ParamArray lines As String()) As String()
        ' The input is written before the forms open, so the run reads the records already on
        ' disk.
        File.WriteAllLines(Path.Combine(P, input), lines)
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        f = MyProject.Forms.Form_Operation_execution
        f.Show()
        Application.DoEvents()
        f.CheckBox_c2.Checked = True
        ' Ui.Raise calls the private click handler directly, so the run completes before the temp
        ' file is read.
        Ui.Raise(f, "Button_OperationGo_Click", f.Button_OperationGo, EventArgs.Empty)
        ' The per-floor summary lines of the individual steel take-off come back for the callers'
        ' Contains and Count checks.
        Return File.ReadAllLines(Path.Combine(P, "Temp", "S個別_集計.tmp"))
    End Function

    Private Function Temp(name As String) As String
        Return File.ReadAllText(Path.Combine(P, "Temp", name))
    End Function

    ' Mono leaves the form disabled after the demo notice of its Load.
    Private Sub Shut()
        f.Enabled = True
        f.Close()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub J48_SColumn_length_by_piece_and_weight_in_the_summary()
        Project()
        Try
            Dim q = Run("S個別柱_Input.dat", "1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                        "1|柱部材長|1000|3500|", "1|オプション|なし|||||")
            ' 1.0 m below the joint level and 2.5 m above it; 3.5 m × 94.0 kg/m = 0.329 t.
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|1.000|3|", q)
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|2.500|3|", q)
            ' The summary table totals both pieces: 1.000 + 2.500 = 3.500 m.
            Assert.Matches("H-300\*300\*10\*15.* 計 +3\.500 m +0\.329 t", Temp("鉄骨_部位集計表.txt"))
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub J49_SBeam_centre_length_is_posted_for_each_floor()
        Project()
        Try
            Dim q = Run("S個別梁_Input.dat", "1|区分番号|1|G1|梁1|2F|1F|2||", "1|梁配置|内法長さ直接入力|X|中央材のみ||G1|||||",
                        "1|梁部材長|0|6000|0|", "1|オプション|||||||||なし||なし|||||")
            ' 6.0 m × 2 (倍数), posted in full on each floor from 2F to 1F.
            Assert.Contains("2F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|12.000|3|", q)
            Assert.Contains("1F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|12.000|3|", q)
            ' The detail line shows the 12.000 m multiplied by the 0.094 t/m weight.
            Assert.Contains("( 12.000 * 0.094  ＝  1.128 t", Temp("S個別_明細.txt"))
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub Unknown_floor_or_mark_goes_to_the_error_list()
        Project()
        Try
            ' Block 1 names an undefined floor, 9F, and block 2 an undefined mark, C9, so neither
            ' block posts a line.
            Dim q = Run("S個別柱_Input.dat", "1|区分番号|1|C1|柱1|9F|9F|1||", "1|柱部材長|0|3500|",
                        "2|区分番号|2|C9|柱9|1F|1F|1||", "2|柱部材長|0|3500|")
            Assert.Empty(q)
            Dim errs = String.Join(vbLf, f.List_err.Items.Cast(Of Object))
            Assert.Contains("err: 算入層1が未定義です。◆区分:1  符号:C1  層名:9F", errs)
            Assert.Contains("err: 当該柱部材符号が未定義です。◆区分:2  符号:C9", errs)
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub Joint_and_base_plate_add_their_plates_and_bolts()
        Project()
        Try
            Dim q = Run("S個別柱_Input.dat", "1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                        "1|柱脚|BP1|0|", "1|柱継手|J1|1000|", "1|柱部材長|1000|3500|", "1|オプション|なし|||||")
            ' Base plate 0.5 × 0.5, four anchor bolts.
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-25||m2|0.250|3|", q)
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|ｱﾝｶｰﾎﾞﾙﾄ|") AndAlso l.Contains("|M24|L=600|本|4|"))
            ' Joint: outer plates 0.5 × 0.3 × 2 flanges, inner 0.5 × 0.12 × 4, web 0.3 × 0.2 × 2;
            ' 8 flange and 6 web bolt sets.
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-12||m2|0.300|3|", q)
            ' PL-9 appears twice: 0.240 m2 comes from the inner flange plates and 0.120 m2 from
            ' the web plates.
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-9||m2|0.240|3|", q)
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-9||m2|0.120|3|", q)
            ' The flange and web bolts are posted as separate lines with counts of 8 and 6 sets.
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|高力ﾎﾞﾙﾄ|S10T|M20|") AndAlso l.EndsWith("|組|8|0|"))
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|高力ﾎﾞﾙﾄ|S10T|M20|") AndAlso l.EndsWith("|組|6|0|"))
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub A_hand_take_off_section_with_fixed_variables_not_yet_given_a_formula_is_computed()
        Project()
        Try
            ' The input list marks 鉄骨_Input.dat as a hand take-off section to run; its results go
            ' to the 手拾 files, so Run's return value is not used.
            File.WriteAllLines(Path.Combine(P, "鉄骨_InputList.dat"), {"鉄骨_Input.dat|○||※"})
            Run("鉄骨_Input.dat", "1|区分番号|1|柱|C1|1F|1F|1||", "1|固定変数|H|||||", "1|固定変数|W|||||",
                "1|拾い|鉄骨|鉄骨|H形鋼|SS400|H-300*300*10*15||m|3.5||3.50|3.50|3|||")
            Dim m = Temp("鉄骨_手拾_明細.txt")
            Assert.Contains("固定変数: H", m)
            Assert.Contains("固定変数: W", m)
            ' The 3.50 entered on the 拾い line is posted for 1F as given.
            Assert.Contains("1F|柱|鉄骨|鉄骨|H形鋼|SS400|H-300*300*10*15||m|3.50|", Temp("鉄骨_手拾_集計.tmp"))
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub A_column_block_with_no_member_code_after_one_with_hand_lines_is_passed_over()
        Project()
        Try
            Dim q = Run("S個別柱_Input.dat", "1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                        "1|柱部材長|0|3500|", "1|オプション|なし|||||",
                        "1|手計算|鉄骨||ｽﾀｯﾄﾞ||φ16|L=100|本|4||4|4|0||", "1|手計算|鉄骨||ｽﾀｯﾄﾞ||φ19|L=100|本|2||2|2|0||",
                        "2|区分番号|2||柱2|1F|1F|1||",
                        "2|手計算|鉄骨||ｽﾀｯﾄﾞ||φ16|L=100|本|6||6|6|0||", "2|手計算|鉄骨||ｽﾀｯﾄﾞ||φ19|L=100|本|8||8|8|0||")
            ' Only block 1 has a member code, so only its length and its two stud lines are
            ' posted.
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|3.500|3|", q)
            ' The count of 2 is block 1's two stud lines; block 2's stud lines are dropped with
            ' its block.
            Assert.Equal(2, q.Count(Function(l) l.Contains("|ｽﾀｯﾄﾞ|")))
            Dim errs = String.Join(vbLf, f.List_err.Items.Cast(Of Object))
            ' The warning names block 2 by its number.
            Assert.Contains("war: 部材符号が空白です。◆2", errs)
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub Two_bolt_grades_of_one_size_still_give_the_summary()
        Project()
        ' The bolt master is written into the project folder after Project and before Run, giving
        ' M20 in two grades.
        File.WriteAllLines(Path.Combine(P, "mas_koz_Bolt.dat"), {"材料|鉄骨|高力ﾎﾞﾙﾄ|S10T|M20||本||||", "材料|鉄骨|高力ﾎﾞﾙﾄ|F10T|M20||本||||"})
        Try
            Run("S個別柱_Input.dat", "1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                "1|柱脚|BP1|0|", "1|柱継手|J1|1000|", "1|柱部材長|1000|3500|", "1|オプション|なし|||||")
            ' Both masters match each bolt line; the summary still lists the 8 flange bolt sets.
            Assert.Matches("高力ﾎﾞﾙﾄ +M20 .* 計 +8\.000 本", Temp("鉄骨_部位集計表.txt"))
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub Span_mode_beam_without_end_conditions_keeps_its_j_end_length()
        Project()
        ' All three positions are filled here, unlike the beam in Project.
        File.WriteAllLines(Path.Combine(P, "Gir_Ele_Lst.dat"), {"G1|部材符号|2F|G1|", "G1|梁種別|大梁|S|",
            "G1|S母材|H-300*300*10*15|H-300*300*10*15|H-300*300*10*15|", "G1|Sﾌﾗﾝｼﾞ工種|SS400|SS400|SS400|", "G1|Sｳｴｯﾌﾞ工種|SS400|SS400|SS400|"})
        Try
            ' The span runs from X1 at 6000, and the entered lengths are 1000, 4000 and 1000.
            Dim q = Run("S個別梁_Input.dat", "1|区分番号|1|G1|梁1|2F|2F|1||", "1|梁配置|基本ｽﾊﾟﾝ直接入力|X|中央材+ｊ端||G1|X1|6000|X2||",
                        "1|梁部材長|1000|4000|1000|", "1|オプション|||||||||なし||なし|||||")
            ' No end condition: the span is the centre and the entered 1.0 m j end is kept.
            Assert.Contains("2F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|6.000|3|", q)
            Assert.Contains("2F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|1.000|3|", q)
        Finally
            Shut()
        End Try
    End Sub

    <Fact>
    Public Sub Round_tube_beam_fireproofing_takes_the_whole_circumference()
        Project()
        ' The beam is a round tube of 165.2 diameter with no fireproofing in its own record.
        File.WriteAllLines(Path.Combine(P, "Gir_Ele_Lst.dat"), {"G1|部材符号|2F|G1|", "G1|梁種別|大梁|S|",
            "G1|S母材||○-165.2*5.0||", "G1|Sﾌﾗﾝｼﾞ工種||STK400||", "G1|Sｳｴｯﾌﾞ工種||STK400||"})
        ' The beam's fireproofing is left blank, so 演算処理 takes 2F's from the S conditions.
        File.WriteAllLines(Path.Combine(P, "S_Condition.dat"), {"耐火被覆|2F|||||耐火被覆___吹付ﾛｯｸｳｰﾙ___厚20___m2||LRUD||"})
        Try
            Dim q = Run("S個別梁_Input.dat", "1|区分番号|1|G1|梁1|2F|2F|1||", "1|梁配置|内法長さ直接入力|X|中央材のみ||G1|||||",
                        "1|梁部材長|0|4000|0|", "1|オプション|||||||||なし||||||")
            ' (165.2 + 20) × 3.14 = 581.5 mm, so 4.000 m × 0.582 = 2.328 m2.
            Assert.Contains("2F|大梁|その他|鉄骨|耐火被覆||吹付ﾛｯｸｳｰﾙ|厚20|m2|2.328|3|", q)
        Finally
            Shut()
        End Try
    End Sub
End Class
