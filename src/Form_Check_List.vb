''' <summary>
''' チェックシート（新営）. The new-construction sheet is the 改修 sheet, Form_Check_List2, with its
''' own kind and tabs: it keeps Check_List_新営[_区分].dat and the matching files
''' Check_List_新営_[区分_]matchi_<tab>.dat, and its tabs after 直接仮設 are the structural trades.
''' </summary>
Partial Public Class Form_Check_List
    Inherits Form_Check_List2

    Public Sub New()
        InitializeComponent()
        Koj_kind = "新営"
        Koj_tab_Nam = {"直接仮設", "土工事", "地業工事", "コンクリート工事", "型枠工事", "鉄筋工事", "鉄骨工事"}
        Koj_prn_Nam = {"１.直接仮設 　 ", "２.土工事 　 ", "３.地業工事 　 ", "４.コンクリート工事 　 ", "５.型枠工事 　 ", "６.鉄筋工事 　 ", "７.鉄骨工事 　 "}
    End Sub

    ''' <summary>
    ''' Fills the grid of the selected tab with the 新営 rows; the matching tab is built as for 改修.
    ''' Each row gives columns 0 to 11 separated by "|", in the layout of Form_Check_List2.Make_Data.
    ''' The building height and perimeter come from the spans of rc_vol_z/x/y.dat, which are in mm.
    ''' コンクリート工事 comes before 型枠 and 鉄筋 because their rules use its volume CV, and a name
    ''' in column 5 is known only to the tabs after its own.
    ''' </summary>
    Protected Overrides Sub Make_Data()
        Dim grid As DataGridView
        Dim rows() As String
        Dim Lz As String = Format(Span_sum_z / 1000, "0.00")
        Dim Lx As String = Format(Span_sum_x / 1000, "0.00")
        Dim Ly As String = Format(Span_sum_y / 1000, "0.00")
        Dim f() As String
        Dim i, k As Integer

        Select Case TabPage.SelectedIndex
            Case 0
                grid = DataGridView1
                rows = {"基本項目|建築面積|m2|||||建築面積|" & Buk_kenci_kbn & "|||Ka", _
                        "|延床面積|m2|||||延床面積|" & Buk_nobe_kbn & "|||Na", _
                        "|建物高さ|m|||||階高の合計|(" & Lz & ")|||Lz", _
                        "|外壁周長|m|||||2×(X方向+Y方向ｽﾊﾟﾝ)|2*(" & Lx & "+" & Ly & ")|||Lga", _
                        "|外壁周長率|m||||||Lga/Ka|||Rga", _
                        "－", _
                        "墨出し|延床面積|m2||||＝|延床面積|(Na)", _
                        "養生|延床面積|m2||||＝|延床面積|(Na)", _
                        "整理清掃後片付け|延床面積|m2||||＝|延床面積|(Na)", _
                        "外部足場|枠組本足場|m2||||≒|(周長+8m)×P.Pまでの高さ|(Lga+8.00)*Lz*(0.8)～(1.2)", _
                        "|安全手すり|m||||≒|周長+8m|(Lga+8.00)", _
                        "内部足場|脚立足場|m2||||≒|延床面積|(Na)"}
            Case 1
                grid = DataGridView2
                rows = {"根切り||m3|||NK|∈|建築面積×(1.0)～(2.0)|(Ka)*(1.0)～(2.0)", _
                        "床付け||m2||||≒|建築面積|(Ka)", _
                        "埋戻し||m3|||UM|∈|根切り×(0.3)～(0.6)|(NK)*(0.3)～(0.6)", _
                        "建設発生土処分||m3||||＝|根切り－埋戻し|(NK)-(UM)"}
            Case 2
                grid = DataGridView3
                rows = {"砂利地業|厚さ60|m3||||≒|建築面積×0.06|(Ka)*(0.06)", _
                        "捨てｺﾝｸﾘｰﾄ|厚さ50|m3||||≒|建築面積×0.05|(Ka)*(0.05)", _
                        "防湿層|ﾎﾟﾘｴﾁﾚﾝﾌｨﾙﾑ|m2||||≒|建築面積|(Ka)"}
            Case 3
                grid = DataGridView4
                rows = {"躯体ｺﾝｸﾘｰﾄ||m3|||CV|∈|延床面積×(0.6)～(0.9)|(Na)*(0.6)～(0.9)", _
                        "ｺﾝｸﾘｰﾄ打設手間||m3||||＝|躯体ｺﾝｸﾘｰﾄ|(CV)"}
            Case 4
                grid = DataGridView5
                rows = {"普通型枠||m2|||KW|∈|ｺﾝｸﾘｰﾄ量×(5.0)～(7.0)|(CV)*(5.0)～(7.0)", _
                        "型枠運搬||m2||||＝|普通型枠|(KW)"}
            Case 5
                grid = DataGridView6
                rows = {"異形鉄筋||t|||TK|∈|ｺﾝｸﾘｰﾄ量×(0.10)～(0.13)|(CV)*(0.10)～(0.13)", _
                        "鉄筋加工組立||t||||＝|異形鉄筋|(TK)", _
                        "ｽｸﾗｯﾌﾟ控除||t||||≒|異形鉄筋×0.04|(TK)*(0.04)"}
            Case 6
                grid = DataGridView7
                rows = {"鉄骨||t|||ST|∈|延床面積×(0.10)～(0.15)|(Na)*(0.10)～(0.15)", _
                        "錆止め塗装||m2||||∈|鉄骨量×(25)～(35)|(ST)*(25)～(35)"}
            Case Else
                MyBase.Make_Data()
                Exit Sub
        End Select

        For i = 0 To UBound(rows)
            grid.Rows.Add()
            f = Split(rows(i), "|")
            For k = 0 To UBound(f)
                If Len(f(k)) > 0 Then grid.Item(k, i).Value = f(k)
            Next k
        Next i
    End Sub

End Class
