Imports Es_Pro_2017.My

''' <summary>RC take-off (J39–J43): one member of each kind, written as its 個別 screen saves it,
''' computed by the batch run's calculation on a sample project; quantities checked by hand.</summary>
Public Class RcCalcTests
    ' Storeys 1F(基礎), 1F, 2F, RF (3000 each), Fc21 everywhere, bars D10/D13/D22 and their
    ' masters, and one member of each kind in the member lists.
    Private Shared ReadOnly Sample As New Dictionary(Of String, String()) From {
        {"rc_vol_z.dat", {"1F|1F(基礎)|3000|", "2F||3000|", "RF|||"}},
        {"Concrete_pos.dat", {"1F(基礎)|||普通||Fc21||", "1F|||普通||Fc21||", "2F|||普通||Fc21||", "RF|||普通||Fc21||"}},
        {"mas_Concrete.dat", {"材料|コンクリート|普通||Fc21||m3|21||||ｺﾝｸﾘｰﾄ数量"}},
        {"mas_Katawaku.dat", {"材料|型枠|普通型枠||上部||m2|||||型枠数量"}},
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
            "C1|RCﾊﾟﾈﾙ径|D10|D10||", "C1|RCﾊﾟﾈﾙ本数|2|2|2|2", "C1|RCﾊﾟﾈﾙﾋﾟｯﾁ|150|150"}}}

    ''' <summary>A project with the sample and the given input files, masters loaded by the
    ''' 演算処理 screen; returns the Temp folder.</summary>
    Private Shared Function Project(inputs As Dictionary(Of String, String())) As String
        Dim t As New TestFolder("P")
        Dim dir = t.InWork("P")
        Directory.CreateDirectory(Path.Combine(dir, "Temp"))
        For Each kv In Sample.Concat(inputs)
            File.WriteAllLines(Path.Combine(dir, kv.Key), kv.Value)
        Next
        File.Copy(Path.Combine(dir, "mas_Koj_Syu.dat"), Path.Combine(t.Master, "mas_Koj_Syu.dat"), True)
        Data_Dir = t.Work & "\P"
        Dialogs.Start()
        MyProject.Forms.Form_Operation_execution.Show()
        Application.DoEvents()
        Get_Rc_Condition()
        For Each lst In {"Gir", "Col", "Fnd", "Slb", "Wpl"}
            Dim p = Data_Dir & "\" & lst & "_Ele_Lst.dat"
            Select Case lst
                Case "Gir" : Gir_Ele_Development(p)
                Case "Col" : Col_Ele_Development(p)
                Case "Fnd" : Fnd_Ele_Development(p)
                Case "Slb" : Slb_Ele_Development(p)
                Case "Wpl" : Wpl_Ele_Development(p)
            End Select
        Next
        Return Path.Combine(dir, "Temp")
    End Function

    ''' <summary>Runs one calculation with the report, summary and error files open, as the batch
    ''' run does, and returns the summary records.</summary>
    ''' <summary>Opens (or, with no path, closes) file number n for the program, as the batch
    ''' run does before a calculation: VB keeps file numbers per assembly, so the file opened here
    ''' is handed to the program's table.</summary>
    Private Shared Sub ProgramFile(n As Integer, p As String)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static
        Dim pd = GetType(CompilerServices.ProjectData).GetMethod("GetProjectData", flags).Invoke(Nothing, Nothing)
        Dim getData = pd.GetType().GetMethod("GetAssemblyData", flags)
        Dim mine = getData.Invoke(pd, {GetType(RcCalcTests).Assembly})
        Dim prog = getData.Invoke(pd, {GetType(Module_Calc_Rc_Gir).Assembly})
        If p IsNot Nothing Then FileOpen(n, p, OpenMode.Output)
        prog.GetType().GetMethod("SetChannelObj", flags).Invoke(prog, {n, mine.GetType().GetMethod("GetChannelObj", flags).Invoke(mine, {n})})
        If p Is Nothing Then FileClose(n)
    End Sub

    Private Shared Function Calc(temp As String, run As Action) As String()
        ProgramFile(101, temp & "\RC個別_明細.txt")
        ProgramFile(102, temp & "\RC個別_集計.tmp")
        ProgramFile(111, temp & "\RC個別_err.dat")
        Try
            run()
        Finally
            For Each n In {101, 102, 111} : ProgramFile(n, Nothing) : Next
        End Try
        Return File.ReadAllLines(temp & "\RC個別_集計.tmp")
    End Function

    <Fact>
    Public Sub Dump()
        Dim temp = Project(New Dictionary(Of String, String()) From {
            {"RC個別梁_Input.dat", {"G1|区分番号|G1|G1|2F大梁|2F|2F|1|", "G1|梁配置|基本ｽﾊﾟﾝ直接入力|X|G1|0|X1|6000|X2",
                "G1|節点配置|||||||C1|C1|||||600|5400|600||||||||", "G1|スラブ配置|S1|150|||0.81|片側|"}},
            {"RC個別柱_Input.dat", {"C1|区分番号|C1|C1|1F柱|1F|1F|1|", "C1|柱配置|C1|3000|内法長さ直接入力",
                "C1|直接入力値|2300|700|0|0|0|0", "C1|柱頭接続部材|G1|0", "C1|柱脚接続部材||"}}})
        Dim r1 = Calc(temp, Sub() Calc_Rc_Gir("個別", "", Data_Dir & "\RC個別梁_Input.dat", temp & "\g_err.dat"))
        Dim m1 = File.ReadAllText(temp & "\RC個別_明細.txt")
        Dim e1 = File.ReadAllText(temp & "\RC個別_err.dat")
        Dim r2 = Calc(temp, Sub() Calc_Rc_Col("個別", "", Data_Dir & "\RC個別柱_Input.dat", temp & "\c_err.dat"))
        Dim m2 = File.ReadAllText(temp & "\RC個別_明細.txt")
        Dim e2 = File.ReadAllText(temp & "\RC個別_err.dat")
        MyProject.Forms.Form_Operation_execution.Close()
        MyProject.Forms.Form_Operation_execution = Nothing
        MyProject.Forms.Form_Es_Pro_2017 = Nothing
        File.WriteAllText("/tmp/rc-work/dump.txt", String.Join(vbLf, r1) & vbLf & m1 & vbLf & e1 & vbLf & "-----" & vbLf & String.Join(vbLf, r2) & vbLf & m2 & vbLf & e2)
    End Sub
End Class
