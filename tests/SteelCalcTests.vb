Imports Es_Pro_2017.My

' Steel take-off (J48 個別S 柱, J49 個別S 梁): the records the 個別S screens save, computed by
' Calc_S_Col / Calc_S_Gir with the files the batch run opens (101 明細, 102 集計, 111 errors).
Public Class SteelCalcTests
    Private t As TestFolder
    Private P As String

    ''' <summary>A project with floors 2F/1F, column C1, beam G1, base BP1, joint J1 and a
    ''' 300×300 H section (94.0 kg/m) added to the sample master.</summary>
    Private Sub Project()
        t = New TestFolder("S")
        P = t.InWork("S")
        File.AppendAllLines(Path.Combine(t.Master, "mas_koz_H.dat"), {"材料|鉄骨|H形鋼|SS400|H-300*300*10*15||t|94.0|||"})
        File.AppendAllLines(Path.Combine(t.Master, "mas_koz_PL.dat"), {"材料|鉄骨|鋼板|SS400|PL-25||t|196.0|||標準鋼板|"})
        File.WriteAllLines(Path.Combine(P, "rc_vol_z.dat"), {"2F||3500|120|", "1F||3500|120|"})
        File.WriteAllLines(Path.Combine(P, "Col_Ele_Lst.dat"), {"C1|部材符号|1F|C1|", "C1|柱種別|柱|S||",
            "C1|S母材|H-300*300*10*15||||", "C1|Sﾌﾗﾝｼﾞ工種|SS400||||", "C1|Sｳｴｯﾌﾞ工種|SS400||||"})
        File.WriteAllLines(Path.Combine(P, "Gir_Ele_Lst.dat"), {"G1|部材符号|2F|G1|", "G1|梁種別|大梁|S|",
            "G1|S母材||H-300*300*10*15||", "G1|Sﾌﾗﾝｼﾞ工種||SS400||", "G1|Sｳｴｯﾌﾞ工種||SS400||"})
        File.WriteAllLines(Path.Combine(P, "Bpl_Ele_Lst.dat"), {"BP1|部材符号|", "BP1|BPL|一般|",
            "BP1|BPLｻｲｽﾞ|25|500|500|SS400|", "BP1|ｱﾝｶｰﾎﾞﾙﾄ|M24|600|4|SS400|"})
        File.WriteAllLines(Path.Combine(P, "Ste_Jnt_Lst.dat"), {"1|J1|||S10T||M20|8|12|500|300|SS400|9|500|120|SS400|S10T||M20|6|9|300|200|SS400|"})
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        MyProject.Forms.Form_Operation_execution.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs one calculation as the batch run does and returns its 集計 lines.</summary>
    Private Function Run(calc As Action) As String()
        Dim tmp = Path.Combine(P, "Temp")
        FileOpen(101, Path.Combine(tmp, "S個別_明細.txt"), OpenMode.Output)
        FileOpen(102, Path.Combine(tmp, "S個別_集計.tmp"), OpenMode.Output)
        FileOpen(111, Path.Combine(tmp, "err.dat"), OpenMode.Output)
        Try
            calc()
        Finally
            FileClose(101, 102, 111)
        End Try
        Return File.ReadAllLines(Path.Combine(tmp, "S個別_集計.tmp"))
    End Function

    Private Function Col(ParamArray lines As String()) As String()
        Dim inp = Path.Combine(P, "S個別柱_Input.dat")
        File.WriteAllLines(inp, lines)
        Return Run(Sub() Calc_S_Col("個別", "", inp, Path.Combine(P, "Temp", "c_err.dat")))
    End Function

    Private Shared Function Errors() As String
        Return String.Join(vbLf, MyProject.Forms.Form_Operation_execution.List_err.Items.Cast(Of Object))
    End Function

    Private Sub Close()
        For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub J48_SColumn_length_by_piece_and_weight_in_the_summary()
        Project()
        Try
            Dim q = Col("1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                        "1|柱部材長|1000|3500|", "1|オプション|なし|||||")
            ' 1.0 m below the joint level and 2.5 m above it, each 94.0 kg/m.
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|1.000|3|", q)
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|2.500|3|", q)
            Koj_Kbn_file = ""
            FileOpen(111, Path.Combine(P, "Temp", "err2.dat"), OpenMode.Output)
            Calc_S_Conclusion(0)
            FileClose(111)
            Dim sum = File.ReadAllText(Path.Combine(P, "Temp", "鉄骨_部位集計表.txt"))
            Assert.Matches("H-300\*300\*10\*15.* 計 +3\.500 m +0\.329 t", sum)
        Finally
            Close()
        End Try
    End Sub

    <Fact>
    Public Sub J49_SBeam_centre_length_is_posted_for_each_floor()
        Project()
        Try
            Dim inp = Path.Combine(P, "S個別梁_Input.dat")
            File.WriteAllLines(inp, {"1|区分番号|1|G1|梁1|2F|1F|2||", "1|梁配置|内法長さ直接入力|X|中央材のみ||G1|||||",
                                     "1|梁部材長|0|6000|0|", "1|オプション|||||||||なし||なし|||||"})
            Dim q = Run(Sub() Calc_S_Gir("個別", "", inp, Path.Combine(P, "Temp", "g_err.dat")))
            ' 6.0 m × 2 (倍数), posted in full on each floor from 2F to 1F.
            Assert.Contains("2F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|12.000|3|", q)
            Assert.Contains("1F|大梁|H形鋼|鉄骨|H形鋼|SS400|H-300*300*10*15||m|12.000|3|", q)
            Assert.Contains("( 12.000 * 0.094  ＝  1.128 t", File.ReadAllText(Path.Combine(P, "Temp", "S個別_明細.txt")))
        Finally
            Close()
        End Try
    End Sub

    <Fact>
    Public Sub Unknown_floor_or_mark_goes_to_the_error_list()
        Project()
        Try
            Dim q = Col("1|区分番号|1|C1|柱1|9F|9F|1||", "1|柱部材長|0|3500|",
                        "2|区分番号|2|C9|柱9|1F|1F|1||", "2|柱部材長|0|3500|")
            Assert.Empty(q)
            Assert.Contains("err: 算入層1が未定義です。◆区分:1  符号:C1  層名:9F", Errors())
            Assert.Contains("err: 当該柱部材符号が未定義です。◆区分:2  符号:C9", Errors())
            Assert.Contains("当該柱部材符号が未定義", File.ReadAllText(Path.Combine(P, "Temp", "err.dat")))
        Finally
            Close()
        End Try
    End Sub

    <Fact>
    Public Sub Joint_and_base_plate_add_their_plates_and_bolts()
        Project()
        Try
            Dim q = Col("1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱配置|内法長さ直接入力|全域|C1|1F|3500|2F||",
                        "1|柱脚|BP1|0|", "1|柱継手|J1|1000|", "1|柱部材長|1000|3500|", "1|オプション|なし|||||")
            ' Base plate 0.5 × 0.5, four anchor bolts.
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-25||m2|0.250|3|", q)
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|ｱﾝｶｰﾎﾞﾙﾄ|") AndAlso l.Contains("|M24|L=600|本|4|"))
            ' Joint: outer plates 0.5 × 0.3 × 2 flanges, inner 0.5 × 0.12 × 4, web 0.3 × 0.2 × 2;
            ' 8 flange and 6 web bolt sets.
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-12||m2|0.300|3|", q)
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-9||m2|0.240|3|", q)
            Assert.Contains("1F|柱|鋼板|鉄骨|鋼板|SS400|PL-9||m2|0.120|3|", q)
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|S10T|") AndAlso l.EndsWith("|組|8|0|"))
            Assert.Contains(q, Function(l) l.StartsWith("1F|柱|ﾎﾞﾙﾄ|鉄骨|S10T|") AndAlso l.EndsWith("|組|6|0|"))
        Finally
            Close()
        End Try
    End Sub
End Class
