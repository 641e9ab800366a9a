Imports Es_Pro_2017.My

''' <summary>RC take-off (J39–J43, J57): one member of each kind, written as its 個別 screen saves
''' it, computed by a ＲＣ run of 演算処理 on a sample project; quantities checked by hand.</summary>
Public Class RcCalcTests
    ' Storeys 1F(基礎), 1F, 2F, RF (3000 each), Fc21 everywhere, bars D10/D13/D22 and their
    ' masters, and one member of each kind in the member lists.
    Private Shared ReadOnly Sample As New Dictionary(Of String, String()) From {
        {"rc_vol_z.dat", {"1F|1F(基礎)|3000|", "2F||3000|", "RF|||"}},
        {"Concrete_pos.dat", {"1F(基礎)|||普通||Fc21||", "1F|||普通||Fc21||", "2F|||普通||Fc21||", "RF|||普通||Fc21||", "捨ｺﾝｸﾘｰﾄ|||普通||Fc18||"}},
        {"mas_Concrete.dat", {"材料|コンクリート|普通||Fc21||m3|21||||ｺﾝｸﾘｰﾄ数量", "材料|コンクリート|普通||Fc18||m3|18||||ｺﾝｸﾘｰﾄ数量"}},
        {"mas_Katawaku.dat", {"材料|型枠|普通型枠||上部||m2|||||型枠数量", "材料|型枠|普通型枠||基礎部||m2|||||型枠数量"}},
        {"mas_SteelBar.dat", {"材料|鉄筋|異形鉄筋||D10||t|10|0.56|||鉄筋数量", "材料|鉄筋|異形鉄筋||D13||t|13|0.995|||鉄筋数量", "材料|鉄筋|異形鉄筋||D22||t|22|3.04|||鉄筋数量"}},
        {"SteelBar_zai.dat", {"鉄筋|||SD295A|D10||", "鉄筋|||SD295A|D13||", "鉄筋|||SD345|D22||"}},
        {"mas_SteelBar_zai.dat", {"SD295A||", "SD345||"}},
        {"mas_Koj_Syu.dat", {"鉄筋|RC||", "コンクリート|RC||", "型枠|RC||"}},
        {"mas_Bui_Nam_Kutai.dat", {"ＲＣ|独立基礎|", "ＲＣ|柱|", "ＲＣ|大梁|", "ＲＣ|床|", "ＲＣ|壁|"}},
        {"Gir_Ele_Lst.dat", {"G1|部材符号||G1", "G1|梁種別|大梁||", "G1|RC断面種類|全断面", "G1|RC位置|全断面||",
            "G1|RC梁幅|400||", "G1|RC梁背|700||", "G1|RC主筋径|D22", "G1|RC主筋上端本数|4||", "G1|RC主筋下端本数|4||",
            "G1|RCSTP径|D10||", "G1|RCSTP本数|2||", "G1|RCSTPﾋﾟｯﾁ|200||"}},
        {"Col_Ele_Lst.dat", {"C1|部材符号||C1", "C1|柱種別|柱|RC|", "C1|RC柱幅|600|", "C1|RC柱背|600|",
            "C1|RC主筋径|D22|||", "C1|RC主筋X本数|3|3", "C1|RC主筋Y本数|3|3",
            "C1|RCHOOP径|D10|D10||", "C1|RCHOOP本数|2|2|2|2", "C1|RCHOOPﾋﾟｯﾁ|100|100",
            "C1|RCﾊﾟﾈﾙ径|D10|D10||", "C1|RCﾊﾟﾈﾙ本数|2|2|2|2", "C1|RCﾊﾟﾈﾙﾋﾟｯﾁ|150|150"}},
        {"Fnd_Ele_Lst.dat", {"F1|部材符号||F1", "F1|タイプ|直接基礎|四角|", "F1|基礎形状|2000|2000|500|500|0|1500|",
            "F1|ﾍﾞｰｽ筋X|D13|10|200|||", "F1|ﾍﾞｰｽ筋Y|D13|10|200|||"}},
        {"Slb_Ele_Lst.dat", {"S1|部材符号||S1", "S1|構造タイプ|床", "S1|配筋タイプ|ダブル", "S1|厚|150|", "S1|短辺（上端）|D13||200",
            "S1|短辺（下端）|D13||200", "S1|長辺（上端）|D13||200", "S1|長辺（下端）|D13||200"}},
        {"Wpl_Ele_Lst.dat", {"W1|部材符号||W1", "W1|壁種別|耐震壁", "W1|壁厚|150", "W1|配筋タイプ|シングル|",
            "W1|縦筋|D10||200|||", "W1|横筋|D10||200|||"}}}

    ''' <summary>Writes the sample and the given 個別 input files (as the 個別 screens save them)
    ''' into a project, ticks ＲＣ in 演算処理 and runs it; returns the 個別 summary records,
    ''' the error list and the Temp folder.</summary>
    Private Shared Function Run(inputs As Dictionary(Of String, String())) As (Rec As String(), Err As String, Temp As String)
        Dim dir = New TestFolder("P").InWork("P")
        For Each kv In Sample.Concat(inputs)
            File.WriteAllLines(Path.Combine(dir, kv.Key), kv.Value)
        Next
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Dim f = MyProject.Forms.Form_Operation_execution
        f.Show()
        Application.DoEvents()
        Try
            f.CheckBox_c1.Checked = True
            Ui.Raise(f, "Button_OperationGo_Click", f.Button_OperationGo, EventArgs.Empty)
            Dim temp = Path.Combine(dir, "Temp")
            Return (File.ReadAllLines(Path.Combine(temp, "RC個別_集計.tmp")), String.Join(vbLf, f.List_err.Items.Cast(Of Object)), temp)
        Finally
            ' Mono leaves the form disabled after the demo notice of its Load.
            f.Enabled = True
            f.Close()
            Application.DoEvents()
        End Try
    End Function

    ''' <summary>Total of the summary records of a kind (工種|項目|材料|径), e.g. "鉄筋|異形鉄筋|SD345|D22".</summary>
    Private Shared Function Sum(rec As String(), key As String) As Double
        Return rec.Where(Function(l) l.Split("|"c).Skip(2).Take(4).SequenceEqual(key.Split("|"c))).Sum(Function(l) Val(l.Split("|"c)(8)))
    End Function

    ' One member of each kind as its 個別 screen saves it.
    Private Shared ReadOnly Fnd As String() = {"F1|区分番号|F1|F1|基礎|1F(基礎)|1F(基礎)|1|", "F1|基礎配置|F1|", "F1|柱配置|C1||", "F1|梁配置||||||||||||||||"}
    Private Shared ReadOnly Col As String() = {"C1|区分番号|C1|C1|1F柱|1F|1F|1|", "C1|柱配置|C1|3000|内法長さ直接入力",
        "C1|直接入力値|2300|700|0|0|0|0", "C1|柱頭接続部材|G1|0", "C1|柱脚接続部材||"}
    Private Shared ReadOnly Gir As String() = {"G1|区分番号|G1|G1|2F大梁|2F|2F|1|", "G1|梁配置|基本ｽﾊﾟﾝ直接入力|X|G1|0|X1|6000|X2",
        "G1|節点配置|||||||C1|C1|||||600|5400|600||||||||", "G1|スラブ配置|S1|150|||0.81|片側|"}
    Private Shared ReadOnly Slb As String() = {"S1|区分番号|S1|S1|2F床|2F|2F|1|", "S1|ｽﾗﾌﾞ配置|内法長さ直接入力|0||X1|X2|Y1|Y2|6000|5000|5400|4400",
        "S1|ｽﾗﾌﾞ絶対座標値|||3000", "S1|梁配置|G1|400||||G1|400||||G1|400||||G1|400|||", "S1|補強筋", "S1|小口型枠", "S1|受筋"}
    Private Shared ReadOnly Wal As String() = {"W1|区分番号|W1|W1|1F壁|1F|1F|1|", "W1|壁配置|内法長さ直接入力|X|X1|6000|X2|0|5400|2300|0|0",
        "W1|ｉ端柱配置|C1||0|600|", "W1|ｊ端柱配置|C1||0|600|", "W1|上部梁配置|G1|0|700|", "W1|下部梁配置|||",
        "W1|梁増打配置||", "W1|袖垂腰壁配置|||||||||", "W1|開口配置|AW1|窓|||1800|1200|900|||||||||"}

    Private Shared Function Kobetu(kind As String, lines As String()) As (Rec As String(), Err As String, Temp As String)
        Return Run(New Dictionary(Of String, String()) From {{"RC個別" & kind & "_Input.dat", lines}})
    End Function

    <Fact>
    Public Sub J39_Foundation_2m_square_500_thick()
        Dim r = Kobetu("基礎", Fnd).Rec
        Assert.Equal(2.0, Sum(r, "コンクリート|普通||Fc21"))              ' 2.0*2.0*0.5
        Assert.Equal(4.0, Sum(r, "型枠|普通型枠||基礎部"))                 ' (2.0+2.0)*2*0.5
        Assert.Equal(45.6, Sum(r, "鉄筋|異形鉄筋|SD295A|D13"), 2)         ' 10 bars each way * (2.0 + 0.14 at each end)
    End Sub

    <Fact>
    Public Sub J40_Column_600_square_clear_height_2300_under_a_beam()
        Dim r = Kobetu("柱", Col).Rec
        Assert.Equal(0.83, Sum(r, "コンクリート|普通||Fc21"))             ' 0.6*0.6*2.3
        Assert.Equal(5.52, Sum(r, "型枠|普通型枠||上部"))                 ' 2.4*2.3
        Assert.Equal(67.2, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)         ' hoops 23*2.4 @100, panel hoops 5*2.4 @150
        Assert.Equal(48.4, Sum(r, "鉄筋|異形鉄筋|SD345|D22"), 2)          ' 8 main bars, cage bars at the top
    End Sub

    <Fact>
    Public Sub J40_Round_column_600_takes_its_hoops()
        ' C1 with RC柱背 0: a round column of diameter 600, plain hoops.
        Dim lst = Sample("Col_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("C1|RC柱背|"), "C1|RC柱背|0|", l)).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{"Col_Ele_Lst.dat", lst}, {"RC個別柱_Input.dat", Col}}).Rec
        Assert.Equal(52.75, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)        ' hoops 23*0.60*3.14 = 43.33, panel hoops 5*1.884 = 9.42
    End Sub

    <Fact>
    Public Sub J40_Column_with_a_foundation_part_and_blank_panel_leg_counts_is_taken()
        ' 500 of the column below the floor (k_h) is taken as its foundation part; the panel leg
        ' counts of that part are left blank.
        Dim lst = Sample("Col_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("C1|RCﾊﾟﾈﾙ本数|"), "C1|RCﾊﾟﾈﾙ本数|2|2||", l)).ToArray()
        Dim inp = Col.Select(Function(l) If(l.StartsWith("C1|直接入力値|"), "C1|直接入力値|2300|700|500|0|500|0", l)).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{"Col_Ele_Lst.dat", lst}, {"RC個別柱_Input.dat", inp}}).Rec
        Assert.True(Sum(r, "鉄筋|異形鉄筋|SD345|D22") > 48.4)          ' more than the column alone: the bars run on into the foundation part
    End Sub

    <Theory>
    <InlineData("C1|RC第二主筋|D13|1|1|||||")>
    <InlineData("C1|RC芯筋|D13|2|2|||||||")>
    Public Sub J40_Second_main_bars_and_core_bars_of_a_column_are_taken(bars As String)
        Dim r = Run(New Dictionary(Of String, String()) From {{"Col_Ele_Lst.dat", Sample("Col_Ele_Lst.dat").Append(bars).ToArray()}, {"RC個別柱_Input.dat", Col}}).Rec
        Assert.True(Sum(r, "鉄筋|異形鉄筋|SD295A|D13") > 0)
    End Sub

    <Theory>
    <InlineData("G1", "C1|RC主筋径|D22|||機械定着|ﾌｯｸ定着")>
    <InlineData("C1", "C1|RC主筋径|D22|||機械定着|機械定着")>
    Public Sub J40_Base_mechanical_anchors_are_counted_once_per_bar(head As String, bars As String)
        ' Under beam G1 the top ends are hooked (four corners only); under column C1 all 8 bars
        ' continue upward and take no anchor at the top. Either way each of the 8 main bars ends
        ' at the base with one mechanical anchor.
        Dim lst = Sample("Col_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("C1|RC主筋径|"), bars, l)).ToArray()
        Dim inp = Col.Select(Function(l) If(l.StartsWith("C1|柱頭接続部材|"), "C1|柱頭接続部材|" & head & "|0", l)).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{"Col_Ele_Lst.dat", lst}, {"RC個別柱_Input.dat", inp}}).Rec
        Assert.Equal(8.0, Sum(r, "鉄筋|機械定着||D22"))
    End Sub

    <Fact>
    Public Sub J40_Hook_lengths_round_up_to_whole_d_and_keep_a_whole_d()
        ' The 180° arc for D = 3 is 6.28d; a 130 mm extension on D13 is exactly 10d.
        Assert.Equal(7, RoundUp(6.28))
        Assert.Equal(10, RoundUp(130 / 13))
    End Sub

    <Fact>
    Public Sub J41_Beam_400x700_clear_span_5400_with_a_slab_on_one_side()
        Dim r = Kobetu("梁", Gir).Rec
        Assert.Equal(1.51, Sum(r, "コンクリート|普通||Fc21"))             ' 0.4*0.7*5.4
        Assert.Equal(8.91, Sum(r, "型枠|普通型枠||上部"), 2)              ' sides 0.7*2*5.4 - slab 0.15*5.4, soffit 0.4*5.4
        Assert.Equal(55.52, Sum(r, "鉄筋|異形鉄筋|SD345|D22"), 2)         ' 4+4 bars * (5.4 + L2 35d 0.77*2)
        Assert.Equal(61.6, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)         ' 28 stirrups @200 * (0.4*2+0.7*2)
    End Sub

    <Fact>
    Public Sub J41_Beam_with_end_and_centre_sections_haunch_web_and_tie_bars_cut_offs_a_thickening_and_a_wall()
        ' G2 両端 400x900 (haunched 1000 at both ends) / 中央 400x700; D22 top 6/4 (list 余長 20d),
        ' bottom 4/6; 腹筋 2-D10 (定着 40d); 幅止筋 1段; the 増打ち M1 on top (D 150) over 3000 mm;
        ' the J41 slab; a 200 wall framing in. Conditions at their defaults.
        Dim g2 = {"G2|部材符号||G2", "G2|梁種別|大梁||", "G2|RC断面種類|両端･中央", "G2|RC位置|両端|中央|", "G2|RC梁幅|400|400|",
            "G2|RC梁背|900|700|", "G2|RCﾊﾝﾁ|1000|", "G2|RC主筋径|D22", "G2|RC主筋上端本数|6|4|", "G2|RC主筋上余長|20d||",
            "G2|RC主筋下端本数|4|6|", "G2|RCSTP径|D10|D10|", "G2|RCSTP本数|2|2|", "G2|RCSTPﾋﾟｯﾁ|200|200|",
            "G2|RC腹筋|2|2||D10|40d|||", "G2|RC幅止筋|1|1||D10|"}
        Dim inp = {"G2|区分番号|G2|G2|2F大梁|2F|2F|1|", "G2|梁配置|基本ｽﾊﾟﾝ直接入力|X|G2|0|X1|6000|X2",
            "G2|節点配置|||||||C1|C1|||||600|5400|600||||||||", "G2|増打ち配置|M1|上端||||3000|",
            "G2|スラブ配置|S1|150|||0.81|片側|", "G2|壁配置|W1|200||"}
        Dim r = Run(New Dictionary(Of String, String()) From {{"Gir_Ele_Lst.dat", Sample("Gir_Ele_Lst.dat").Concat(g2).ToArray()},
            {"Gmas_Ele_Lst.dat", {"M1|部材符号|M1|", "M1|形式|上端|", "M1|断面|150|||"}}, {"RC個別梁_Input.dat", inp}}).Rec
        ' Zones 2.7 + 2.7 in 0.4*0.7 (the haunched ends take the centre section): 0.76*2; haunches
        ' 0.4*0.2*1.0/2 = 0.04*2; 増打ち 0.15*0.4*3.0 = 0.18.
        Assert.Equal(1.78, Sum(r, "コンクリート|普通||Fc21"), 2)
        ' Sides 0.7*2*2.7 - slab 0.15*5.4 = 2.97 and 3.78; haunch sides 0.2*1.0 *2; wall -0.2*5.4;
        ' soffit 0.4*2.7 *2 = 2.16; 増打ち 0.15*2*3.0 = 0.90.
        Assert.Equal(9.13, Sum(r, "型枠|普通型枠||上部"), 2)
        ' 4+4 through (0.77+5.4+0.77); top ends 2*2 cut-offs 0.77 + 5.4/4 + 20d 0.44 = 2.56;
        ' bottom centre 2 cut-offs 5.4/2 + 2 * 20d (condition) = 3.58: 55.52 + 10.24 + 7.16.
        Assert.Equal(72.92, Sum(r, "鉄筋|異形鉄筋|SD345|D22"), 2)
        ' Stirrups 28*2.2 = 61.6; 腹筋 2*(0.4+5.4+0.4 + one lap 0.15 at 6.2 m) = 12.7; 幅止筋 @1000
        ' per zone 2.7: (4-1)*0.4 *2 = 2.4.
        Assert.Equal(76.7, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)
    End Sub

    <Fact>
    Public Sub J41_Foundation_beam_with_mechanical_anchors_its_GL_quantity_and_lapped_stirrups()
        ' FG1 基礎梁 両端･中央 400x900; D22 top 6/4, bottom 4/4, 端部処理 機械定着; STP 2-D10 @200
        ' 重ね継手 40d; GL下数量 算出する; 天端ﾚﾍﾞﾙ +200, 設計GL and 現況GL ±0. Conditions at their defaults.
        Dim fg1 = {"FG1|部材符号||FG1", "FG1|梁種別|大梁||基礎梁", "FG1|RC断面種類|両端･中央", "FG1|RC位置|両端|中央|",
            "FG1|RC梁幅|400||", "FG1|RC梁背|900||", "FG1|RC主筋径|D22", "FG1|RC主筋補助１|||機械定着", "FG1|RC主筋上端本数|6|4|",
            "FG1|RC主筋下端本数|4|4|", "FG1|RCSTP径|D10||", "FG1|RCSTP補助１||重ね継手|40d", "FG1|RCSTP本数|2||",
            "FG1|RCSTPﾋﾟｯﾁ|200||", "FG1|地業||||算出する|"}
        Dim inp = {"FG1|区分番号|FG1|FG1|基礎梁|1F(基礎)|1F(基礎)|1|", "FG1|梁配置|基本ｽﾊﾟﾝ直接入力|X|FG1|200|X1|6000|X2",
            "FG1|節点配置|||||||C1|C1|||||600|5400|600||||||||"}
        ' The plain J41 beam G1 follows and takes none of FG1's 機械定着 or laps.
        Dim r = Run(New Dictionary(Of String, String()) From {{"Gir_Ele_Lst.dat", Sample("Gir_Ele_Lst.dat").Concat(fg1).ToArray()},
            {"RC個別梁_Input.dat", inp.Concat(Gir).ToArray()}}).Rec
        ' One at each L2-anchored end: top 4 through *2 + 両端 cut-offs 2*2 *1, bottom 4 through *2.
        Assert.Equal(20.0, Sum(r, "鉄筋|機械定着||D22"))
        ' Bottom 0.2 - 0.9 = -0.7 below GL, top above it: 0.4*2.7*0.7 = 0.76 per zone *2.
        Assert.Equal(1.52, Sum(r, "土工|GL下数量||ｺﾝｸﾘｰﾄ"), 2)
        ' 28 stirrups @200 * (0.4*2 + 0.9*2) = 72.8; laps 28 * 2 legs * 40d 0.40 = 22.4; G1's 61.6.
        Assert.Equal(156.8, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)
    End Sub

    <Fact>
    Public Sub J42_Slab_150_thick_5400x4400_clear()
        Dim r = Kobetu("ｽﾗﾌﾞ", Slb).Rec
        Assert.Equal(3.56, Sum(r, "コンクリート|普通||Fc21"))             ' 0.15*4.4*5.4
        Assert.Equal(23.76, Sum(r, "型枠|普通型枠||上部"))                ' 4.4*5.4
        Assert.Contains("2F|床|鉄筋|異形鉄筋|SD295A|D13||m|131.60|2|鉄筋数量", r)   ' short bottom: 28 @200 * (4.4+0.15*2)
    End Sub

    <Theory>
    <InlineData("Slb_Ele_Lst.dat", "S1|長辺継手（下端）|圧接継手||", "圧接継手", 23.0, 691.4)>
    <InlineData("SteelBar_zai.dat", "鉄筋|||SD295A|D13||機械継手", "機械継手", 48.0, 678.4)>
    Public Sub J42_Slab_bars_with_a_welded_or_mechanical_joint_count_their_joints_and_take_no_laps(list As String, line As String, joint As String, n As Double, m As Double)
        ' The J42 slab 6400 long (clear), so its long bars take one joint each: 圧接継手 for the long
        ' bottom bars on the slab list, or 機械継手 for D13 in the bar table.
        Dim lst = Sample(list).Where(Function(l) l <> "鉄筋|||SD295A|D13||").Append(line).ToArray()
        Dim inp = Slb.Select(Function(l) l.Replace("|6000|5000|5400|4400", "|7000|5000|6400|4400")).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{list, lst}, {"RC個別ｽﾗﾌﾞ_Input.dat", inp}}).Rec
        ' Long bottom 23 bars, or long top 23, bottom 23 and support 2.
        Assert.Equal(n, Sum(r, "鉄筋|" & joint & "||D13"))
        ' Short top 33 * 5.32 = 175.56, bottom 33 * 4.70 = 155.10; long top 23 * (7.32 + lap 0.52) =
        ' 180.32, bottom 23 * 6.70 = 154.10; supports 2 * 5.32 = 10.64, 2 * (7.32 + 0.52) = 15.68.
        ' With 機械継手 the long top and support bars take no lap either: 0.52 * 25 less.
        Assert.Equal(m, Sum(r, "鉄筋|異形鉄筋|SD295A|D13"), 2)
    End Sub

    <Theory>
    <InlineData("", "", "", "")>
    <InlineData("200", "+100", "200", "－200")>
    Public Sub J41_Thickenings_on_the_side_and_with_a_signed_width_take_their_own_bars_materials_and_ground_work(d1 As String, b1 As String, d2 As String, b2 As String)
        ' The J41 beam G1 (400x700, L 5.4) with two 梁増打ち as their screen saves them: M1 上端 D 200,
        ' 増打幅 +100, its own Fc18 and 基礎部 formwork, 補強筋 D13 @200 (定着 200 each end, i end
        ' 増打厚を加算), STP ∩型 D10 @250 (母材端 300), 腹筋 2-D10 (定着 100), 幅止筋 D10 1段, over
        ' 3000; M2 側面 D 200, 増打幅 －200, 基礎 基礎梁 with 捨ｺﾝ 50, 砕石 100, 出幅 100, over 2000, with
        ' no 材料 line (the beam's materials, not M1's). Each is typed with D and 幅 left blank, or
        ' picked from the 個別RC 梁 list, which copies the list's D and signed 幅 into the row.
        Dim m = {"M1|部材符号|M1|", "M1|形式|上端|", "M1|断面|200|+100||", "M1|補強筋|D13||200||||200|200|増打厚を加算|",
            "M1|STP|∩型|D10||250|300|", "M1|腹筋|D10|||2|||100", "M1|幅止筋|D10|||1", "M1|地業|||",
            "M1|材料|普通__Fc18__m3|普通型枠__基礎部__m2", "M2|部材符号|M2|", "M2|形式|側面|基礎梁", "M2|断面|200|－200||",
            "M2|補強筋||||||||||", "M2|STP||||||", "M2|腹筋|||||||", "M2|幅止筋||||", "M2|地業|50|100|100"}
        Dim inp = Gir.Concat({$"G1|増打ち配置|M1|上端||{d1}|{b1}|3000|", $"G1|増打ち配置|M2|側面||{d2}|{b2}|2000|"}).ToArray()
        Dim c = Run(New Dictionary(Of String, String()) From {{"Gmas_Ele_Lst.dat", m}, {"RC個別梁_Input.dat", inp}})
        Dim r = c.Rec
        Assert.DoesNotContain("err:", c.Err)
        ' G1 1.51; M2 as 横 in the beam depth less 200: 0.2*(0.7-0.2)*2.0 = 0.20.
        Assert.Equal(1.71, Sum(r, "コンクリート|普通||Fc21"), 2)
        ' M1 in its own concrete, the beam width plus 100: 0.2*(0.4+0.1)*3.0 = 0.30.
        Assert.Equal(0.3, Sum(r, "コンクリート|普通||Fc18"), 2)
        ' G1 8.91; M2 one face (横): 0.2*1*2.0 = 0.40.
        Assert.Equal(9.31, Sum(r, "型枠|普通型枠||上部"), 2)
        ' M1 both faces in its own formwork: 0.2*2*3.0 = 1.20.
        Assert.Equal(1.2, Sum(r, "型枠|普通型枠||基礎部"), 2)
        ' M2's 地業 under its thickness (横): (0.2 + 0.1*2) * 2.0 = 0.80 * 0.05 and * 0.1.
        Assert.Equal(0.04, Sum(r, "地業|普通||Fc18"), 2)
        Assert.Equal(0.08, Sum(r, "地業|砕石地業||基礎下"), 2)
        ' M1 補強筋 Pit2Hon(0.2, 0.5) = 4 * (0.2 + 0.2 + 3.0 + 0.2) = 14.4.
        Assert.Equal(14.4, Sum(r, "鉄筋|異形鉄筋|SD295A|D13"), 2)
        ' G1 stirrups 61.6; M1 STP 13 @250 over 3.0 * (0.5 + (0.2+0.3)*2) = 19.5; 腹筋
        ' 2*(0.1+3.0+0.1) = 6.4; 幅止筋 @1000 over 3.0: (4-1) * 0.5 = 1.5.
        Assert.Equal(89.0, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)
    End Sub

    <Fact>
    Public Sub J43_Wall_150_thick_with_an_opening_deducted()
        Dim r = Kobetu("壁", Wal).Rec
        Assert.Equal(1.54, Sum(r, "コンクリート|普通||Fc21"), 2)          ' 0.15*5.4*2.3 - 0.15*1.8*1.2
        Assert.Equal(20.52, Sum(r, "型枠|普通型枠||上部"), 2)             ' 2*5.4*2.3 - 2*1.8*1.2
        Assert.Equal(155.1, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)        ' 95.2 + 84.5 less 12.0 + 12.6 through the opening
    End Sub

    <Fact>
    Public Sub J41_Beam_slab_edges_deducted_within_its_depth_by_their_levels_and_a_wall_of_1_004_m2_kept()
        ' G1 at -50 (400x700, so its bottom at -750): a 150 slab at +50, a 200 slab 3000 long at
        ' -650 on both sides, a 150 slab at -800; a wall 251 x 4000 = 1.004 m2, shown as 1.00.
        Dim inp = {"G1|区分番号|G1|G1|2F大梁|2F|2F|1|", "G1|梁配置|基本ｽﾊﾟﾝ直接入力|X|G1|-50|X1|6000|X2",
            "G1|節点配置|||||||C1|C1|||||600|5400|600||||||||", "G1|スラブ配置|S1|150||50||片側|",
            "G1|スラブ配置||200|3000|-650||両側|", "G1|スラブ配置|S1|150||-800||片側|", "G1|壁配置||251|4000|"}
        Dim r = Kobetu("梁", inp).Rec
        ' Sides 0.7*2*5.4 = 7.56 less the slab parts within -50..-750: -50..-100 0.05*5.4 = 0.27,
        ' -650..-750 0.1*3.0*2 = 0.60, none below -750: 6.69; no wall (1.00 not above 1.0); soffit
        ' 0.4*5.4 = 2.16. (Whole slabs 0.81+1.20+0.81 would give 6.90; the wall -1.00, 7.85.)
        Assert.Equal(8.85, Sum(r, "型枠|普通型枠||上部"), 2)
    End Sub

    <Fact>
    Public Sub A_storey_or_mark_not_in_the_lists_goes_to_the_error_list()
        Dim bad = Gir.Select(Function(l) l.Replace("G1|区分番号|G1|G1|2F大梁|2F|", "G1|区分番号|G1|G1|2F大梁|9F|")).Concat(
            Gir.Select(Function(l) l.Replace("G1", "G2").Replace("G2|梁配置|基本ｽﾊﾟﾝ直接入力|X|G2", "G2|梁配置|基本ｽﾊﾟﾝ直接入力|X|G9"))).ToArray()
        Dim c = Kobetu("梁", bad)
        Assert.Empty(c.Rec)
        Assert.Contains("算入層1が未定義です。◆区分:G1  符号:G1  層名:9F", c.Err)
        Assert.Contains("当該梁部材符号が未定義です。◆区分:G2  符号:G9", c.Err)
    End Sub

    <Fact>
    Public Sub A_record_of_another_work_division_is_not_computed()
        Dim two = Gir.Concat(Gir.Select(Function(l) ("G2" & l.Substring(2)).Replace("|2F|2F|1|", "|2F|2F|1|別途"))).ToArray()
        Dim c = Kobetu("梁", two)
        Assert.Equal(1.51, Sum(c.Rec, "コンクリート|普通||Fc21"))         ' G1 only
        Assert.DoesNotContain("err:", c.Err)
    End Sub

    <Fact>
    Public Sub A_wall_of_another_work_division_or_marked_x_is_not_computed()
        Dim two = Wal.Concat(Wal.Select(Function(l) ("W2" & l.Substring(2)).Replace("|1F|1F|1|", "|1F|1F|1|別途"))).ToArray()
        Dim x = Wal.Concat(Wal.Select(Function(l) ("W2" & l.Substring(2)).Replace("|W1|1F壁|", "|W1|×1F壁|"))).ToArray()
        For Each inp In {two, x}
            Dim c = Kobetu("壁", inp)
            Assert.Equal(1.54, Sum(c.Rec, "コンクリート|普通||Fc21"), 2)      ' W1 only
            Assert.DoesNotContain("err:", c.Err)
        Next
    End Sub

    <Fact>
    Public Sub J41_Beam_laid_out_i_end_centre_j_end_on_the_list_takes_each_section_over_its_zone()
        ' G3 on the 梁リスト: ｉ端･中央･ｊ端 chosen and left; 400 wide, ｉ端 900, 中央 700, ｊ端 800 deep;
        ' D22 4/4; STP 2-D10 @100, @200 at the centre. Clear span 5400 as J41's.
        Dim t As New TestFolder("P")
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Dim f = MyProject.Forms.Form_Gir_Ele
        f.Show() : Application.DoEvents()
        f.bfu.Focus() : Application.DoEvents()
        f.bfu.Text = "G3"
        f.Combo_rc_syu.Focus() : Application.DoEvents()
        f.Combo_rc_syu.SelectedItem = "ｉ端･中央･ｊ端"
        f.ps0.Focus() : Application.DoEvents()
        Assert.Equal({"ｉ端", "中央", "ｊ端"}, {f.ps0.Text, f.ps1.Text, f.ps2.Text})
        ' The steel layout names its positions alike.
        f.Combo_Ste_syu.Focus() : Application.DoEvents()
        f.Combo_Ste_syu.SelectedItem = "ｉ端･中央･ｊ端"
        Assert.Equal({"ｉ端", "中央", "ｊ端"}, {f.ss0.Text, f.ss1.Text, f.ss2.Text})
        For Each c In {"bb0|400", "dd0|900", "dd1|700", "dd2|800", "bar_k|D22", "up_n0|4", "dn_n0|4", "stp_k0|D10", "stp_p0|100", "stp_k1|D10", "stp_p1|200"}
            f.Controls.Find(c.Split("|"c)(0), True)(0).Text = c.Split("|"c)(1)
        Next
        f.Close()
        Dim inp = {"G3|区分番号|G3|G3|2F大梁|2F|2F|1|", "G3|梁配置|基本ｽﾊﾟﾝ直接入力|X|G3|0|X1|6000|X2",
            "G3|節点配置|||||||C1|C1|||||600|5400|600||||||||"}
        Dim c3 = Run(New Dictionary(Of String, String()) From {{"Gir_Ele_Lst.dat", Sample("Gir_Ele_Lst.dat").Concat(File.ReadAllLines(t.InWork("P", "Gir_Ele_Lst.dat"))).ToArray()},
            {"RC個別梁_Input.dat", inp}})
        Assert.DoesNotContain("err:", c3.Err)
        ' Zones L/4 1.35, L/2 2.7, L/4 1.35: 0.4*0.9*1.35 = 0.49, 0.4*0.7*2.7 = 0.76, 0.4*0.8*1.35 = 0.43
        ' (all 全断面 0.4*0.9*5.4 = 1.94).
        Assert.Equal(1.68, Sum(c3.Rec, "コンクリート|普通||Fc21"), 2)
        ' Sides 0.9*2*1.35 = 2.43, 0.7*2*2.7 = 3.78, 0.8*2*1.35 = 2.16; soffit 0.4*5.4 = 0.54+1.08+0.54.
        Assert.Equal(10.53, Sum(c3.Rec, "型枠|普通型枠||上部"), 2)
        ' 13.5 pitches a zone: 15 stirrups each, 15*(0.8+1.8) + 15*(0.8+1.4) + 15*(0.8+1.6).
        Assert.Equal(108.0, Sum(c3.Rec, "鉄筋|異形鉄筋|SD295A|D10"), 2)
        Assert.Equal(55.52, Sum(c3.Rec, "鉄筋|異形鉄筋|SD345|D22"), 2)         ' 4+4 bars * (5.4 + 0.77*2)
    End Sub

    <Fact>
    Public Sub J57_RC_part_summary_totals_the_records_on_the_masters_and_weighs_the_bars()
        Dim c = Run(New Dictionary(Of String, String()) From {{"RC個別基礎_Input.dat", Fnd}, {"RC個別柱_Input.dat", Col},
            {"RC個別梁_Input.dat", Gir}, {"RC個別ｽﾗﾌﾞ_Input.dat", Slb}, {"RC個別壁_Input.dat", Wal}})
        ' Per part, the 個別 column and the total, bars also weighed: 55.52 m * 3.04 kg/m.
        Dim t = File.ReadAllText(Path.Combine(c.Temp, "ＲＣ_部位集計表.txt")).Replace(" ", "")
        Assert.Contains("■大梁", t)
        Assert.Contains("鉄筋異形鉄筋SD345D22一連0.00個別55.52手拾0.00計55.52m0.169t", t)
        Assert.Contains("コンクリート普通Fc21一連0.00個別1.51手拾0.00計1.51m3", t)
        Assert.Contains("型枠普通型枠基礎部一連0.00個別4.00手拾0.00計4.00m2", t)
        ' 土工 is not an RC trade of this project: reported, not summed.
        Assert.Contains("ＲＣ集計ﾏｽﾀｰに無い項目です。集計しません。 ◆2F|床|土工|GL下数量", c.Err)
    End Sub

    <Fact>
    Public Sub J57_A_frame_trade_listed_before_rebar_keeps_the_rebar_master_rows()
        ' 躯体 just ahead of 鉄筋: it gathers the rows of the other RC masters, and the bar sizes stay on 鉄筋.
        Dim c = Run(New Dictionary(Of String, String()) From {{"mas_Koj_Syu.dat", {"コンクリート|RC||", "躯体|RC||", "鉄筋|RC||", "型枠|RC||"}},
            {"RC個別梁_Input.dat", Gir}})
        Dim t = File.ReadAllText(Path.Combine(c.Temp, "ＲＣ_部位集計表.txt")).Replace(" ", "")
        Assert.Contains("鉄筋異形鉄筋SD345D22一連0.00個別55.52手拾0.00計55.52m0.169t", t)
        Assert.DoesNotContain("ＲＣ集計ﾏｽﾀｰに無い項目", c.Err)
    End Sub

    <Fact>
    Public Sub A_blank_hand_take_off_annotation_adds_no_master_row_with_empty_brackets()
        Dim c = Run(New Dictionary(Of String, String()) From {{"ＲＣ_InputList.dat", {"ＲＣ_Input.dat|○||※"}},
            {"ＲＣ_Input.dat", {"1|区分番号|1|柱|C1|1F|1F|1||", "1|附帯|A", "1|拾い|コンクリート|普通||Fc21|X|m3|1||1.00|1.00|",
                               "2|区分番号|2|柱|C2|1F|1F|1||", "2|附帯|", "2|拾い|コンクリート|普通||Fc21|Y|m3|1||1.00|1.00|"}}})
        Dim m = File.ReadAllText(Path.Combine(Path.GetDirectoryName(c.Temp), "mas_Concrete.dat"))
        Assert.Contains("|(A)|", m)
        Assert.DoesNotContain("()", m)
    End Sub

    <Fact>
    Public Sub J39_Foundation_over_two_storeys_files_the_same_GL_quantity_under_each_storey()
        ' F1 counted in 1F(基礎) and 1F, bottom -300; 設計GL ±0, 現況GL +100, so 0.4 of its 0.5 lies below GL.
        Dim inp = {"F1|区分番号|F1|F1|基礎|1F(基礎)|1F|1|", "F1|基礎配置|F1|-300|", "F1|柱配置|C1||", "F1|梁配置||||||||||||||||"}
        Dim r = Run(New Dictionary(Of String, String()) From {{"rc_vol_gl.dat", {"対象GL層名|1F", "設計GLﾚﾍﾞﾙ|0", "現況GLﾚﾍﾞﾙ|100"}},
            {"RC個別基礎_Input.dat", inp}}).Rec
        ' In each storey the body 2.0*2.0*0.4 = 1.60 and the 捨ｺﾝ (condition defaults) 2.2*2.2*0.05 = 0.24.
        For Each sou In {"1F(基礎)", "1F"}
            Assert.Equal(1.84, Sum(r.Where(Function(l) l.Split("|"c)(0) = sou).ToArray(), "土工|GL下数量||ｺﾝｸﾘｰﾄ"), 2)
        Next
    End Sub

    <Fact>
    Public Sub J39_Foundation_on_fill_and_a_haunched_one_partly_below_GL()
        ' F1 bottom +300 on 捨ｺﾝ 50 and 砕石 100; F2 bottom -600 with a 300 haunch (800 over 500) on
        ' the 600 column C1; 設計GL and 現況GL ±0.
        Dim lst = Sample("Fnd_Ele_Lst.dat").Concat({"F1|地業||50|100||", "F2|部材符号||F2", "F2|タイプ|直接基礎|四角|",
            "F2|基礎形状|2000|2000|800|500|0||"}).ToArray()
        Dim inp = {"F1|区分番号|F1|F1|基礎|1F(基礎)|1F(基礎)|1|", "F1|基礎配置|F1|300|", "F1|柱配置|C1||", "F1|梁配置||||||||||||||||",
            "F2|区分番号|F2|F2|基礎|1F(基礎)|1F(基礎)|1|", "F2|基礎配置|F2|-600|", "F2|柱配置|C1||", "F2|梁配置||||||||||||||||"}
        Dim r = Run(New Dictionary(Of String, String()) From {{"rc_vol_gl.dat", {"対象GL層名|1F", "設計GLﾚﾍﾞﾙ|0", "現況GLﾚﾍﾞﾙ|0"}},
            {"Fnd_Ele_Lst.dat", lst}, {"RC個別基礎_Input.dat", inp}}).Rec
        ' Fill from GL up to the gravel bottom: 2.0*2.0*(0.3-0.05-0.1).
        Assert.Equal(0.6, Sum(r, "土工|盛土||総量"), 2)
        ' F2 body 2.0*2.0*0.5 = 2.00; haunch 0.3/6*((2*2.0+0.6)*2.0+(2*0.6+2.0)*0.6) = 0.56, its lower 0.1 of 0.3
        ' below GL: 0.19; 捨ｺﾝ (condition defaults) 2.2*2.2*0.05 = 0.24.
        Assert.Equal(2.43, Sum(r, "土工|GL下数量||ｺﾝｸﾘｰﾄ"), 2)
    End Sub

    <Fact>
    Public Sub J39_Three_pile_footing_of_plain_outline_takes_its_side_formwork()
        ' F1 as a 杭基礎 六角 on 3 piles: no 三角 or 直角 corner is cut, so it stays 2.0 x 2.0.
        Dim lst = Sample("Fnd_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("F1|タイプ|"), "F1|タイプ|杭基礎|六角|", l)).Concat({"F1|杭形状|3|"}).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{"Fnd_Ele_Lst.dat", lst}, {"RC個別基礎_Input.dat", Fnd}}).Rec
        Assert.Equal(4.0, Sum(r, "型枠|普通型枠||基礎部"))                 ' (2.0+2.0)*2*0.5
    End Sub

    <Fact>
    Public Sub J39_Foundation_base_bars_with_pressure_welded_joints_count_the_welds_of_the_Y_bars()
        ' F1 2000 x 6000 with its base bars 圧接継手: a Y bar of 6.0 + 0.14 at each end has one weld
        ' (one per full 6 m of D13), an X bar of 2.28 none.
        Dim lst = Sample("Fnd_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("F1|基礎形状|"), "F1|基礎形状|2000|6000|500|500|0|1500|", l)).ToArray()
        Dim r = Run(New Dictionary(Of String, String()) From {{"Rc_Condition.dat", {"基礎条件|(下端筋)(継手形式)|圧接継手|圧接継手|"}},
            {"Fnd_Ele_Lst.dat", lst}, {"RC個別基礎_Input.dat", Fnd}}).Rec
        Assert.Equal(10.0, r.Where(Function(l) l.Split("|"c)(10) = "鉄筋継手").Sum(Function(l) Val(l.Split("|"c)(8))))   ' 10 Y bars * 1
    End Sub

    <Fact>
    Public Sub J43_Y_wall_between_round_columns_takes_their_diameter_off_its_span()
        ' C1 with RC柱背 0: a round column of diameter 600 at each end of a Y wall on the 6000 span.
        Dim lst = Sample("Col_Ele_Lst.dat").Select(Function(l) If(l.StartsWith("C1|RC柱背|"), "C1|RC柱背|0|", l)).ToArray()
        Dim inp = {"W1|区分番号|W1|W1|1F壁|1F|1F|1|", "W1|壁配置|基本ｽﾊﾟﾝ直接入力|Y|Y1|6000|Y2|3000|0|0|0|0",
            "W1|ｉ端柱配置|C1||0|600|", "W1|ｊ端柱配置|C1||0|600|", "W1|上部梁配置|G1|0|700|", "W1|下部梁配置|||"}
        Dim r = Run(New Dictionary(Of String, String()) From {{"Col_Ele_Lst.dat", lst}, {"RC個別壁_Input.dat", inp}}).Rec
        Assert.Equal(1.86, Sum(r, "コンクリート|普通||Fc21"), 2)          ' 0.15*(6.0-0.6)*(3.0-0.7)
    End Sub

    <Fact>
    Public Sub J43_A_seismic_wall_laps_its_bars_by_its_own_lap_length()
        ' The J43 wall (耐震壁) with the 継手長 of 耐震壁 set to 500 mm in the RC conditions.
        Try
            Dim c = Run(New Dictionary(Of String, String()) From {{"Rc_Condition.dat", {"壁条件|●継手長|L1|500||"}}, {"RC個別壁_Input.dat", Wal}})
            ' 28 * (0.35+2.3+0.35+0.50) = 98.0 and 13 * (0.35+5.4+0.35+0.50) = 85.8, less 12.0 + 12.6.
            Assert.Equal(159.2, Sum(c.Rec, "鉄筋|異形鉄筋|SD295A|D10"), 2)
        Finally
            ' Get_Rc_Condition gives this column no default, so later projects would keep the 500.
            Wj_jnt_len_tai = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub J43_Slit_dowels_with_no_place_count_are_totalled_in_metres()
        ' The J43 wall with a vertical slit 2300 long at its left end: width 25, dowels D10 @200
        ' 400 long, 差筋か所 left blank.
        Dim r = Kobetu("壁", Wal.Concat({"W1|スリット配置|SL1|鉛直|L||2300|25|D10|200|400||0||"}).ToArray()).Rec
        ' 155.1 less the 13 horizontal anchorages 0.35 cut by the slit, plus 13 dowels @200 over
        ' 2.3 * (0.40 + 0.025) = 5.53.
        Assert.Equal(156.08, Sum(r, "鉄筋|異形鉄筋|SD295A|D10"), 2)
    End Sub
End Class
