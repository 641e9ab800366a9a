' Prepares the check-list form when it opens and releases the menu lock when it closes. On load it
' locks the menu and reads the master tables and volume data. It then reads building outline
' values from Buk_Gaiyou.dat in Data_Dir and fills the tabs and combo boxes, using module-level
' arrays and counters that the called routines share. The order matters: Calc_Koj_Kbn_n is copied
' only after the masters are loaded, and the building values are read before they become defaults
' for blank-named entries. Check_File_path is set before Get_Flo_menseki and Get_Data are called.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    '汎 用 変 数

    Private Sub Form_Check_List_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        Me.Visible = True
        ' The title is built before Buk_Gaiyou.dat is read, and is set again after the file below
        ' has been read so that it shows the name read from the file.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        '最大表示
        If screen_Output Then Me.WindowState = FormWindowState.Maximized
        ' The lock taken here is released by Menu_Rock_Off in the FormClosed handler.
        Call Menu_Rock_On()
        'デモ版で動作していることを表示
        If Run_mode = "ﾃﾞﾓ版" Then ans = MessageBox.Show("≪デモモード≫で動作中です", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        TabPage.DrawMode = TabDrawMode.OwnerDrawFixed     'TabPage1
        '工事種別名称の取得
        Call Get_Tani_master()
        '工事区分の取得
        Call Get_Koj_Kbn_master()
        '工事種別使用区分の取得
        Call Get_Koj_Syu_master(ret_String)
        '部位登録_躯体仕様                                    '_VB6
        Call Get_Bui_master_Kutai()
        '建物概要の入力
        Call Get_Buk_Gaiyou()
        ' The count is copied only after the masters above are loaded, and it bounds the 工事区分
        ' loops below.
        Calc_Koj_Kbn_n = mas_Koj_kbn_n
        '躯体数量の入力
        Call Get_rc_vol_XY()
        Call Get_rc_vol_Z()
        '見出し羽拍子シートのタブ名称
        ReDim tab_Nam(tab_n)
        ' Tabs 0 to 6 take their names from Koj_tab_Nam, while index 7 holds only a name and
        ' labels no tab page, so tab_n must be at least 7.
        For i = 0 To 6
            tab_Nam(i) = Koj_tab_Nam(i)
            TabPage.TabPages(i).Text = tab_Nam(i)
        Next i
        tab_Nam(7) = "マッチング"
        Label13.Text = "【" & Koj_kind & "】"
        '躯体区分
        Tategu_n = -1
        '建物概要入力
        Dim stb_File, List_line, Str_buf As String
        Dim work() As Object
        Dim ret_n, n_max As Short
        Dim stb_n As Integer
        Dim wk_n As Integer
        stb_File = Data_Dir & "\Buk_Gaiyou.dat"
        n_max = 50
        ' Each line is split into work, where work(0) is the record key and work(1) its value; the
        ' array is resized again before every line so values from the previous line do not carry
        ' over.
        ReDim work(n_max)
        List_line = ""
        ' If the file is missing or empty, the building values keep whatever they held before this
        ' form loaded.
        If Len(Dir(stb_File)) > 0 Then
            If FileLen(stb_File) > 0 Then
                FileOpen(1, stb_File, OpenMode.Input)
                stb_n = 0 : wk_n = 0
                Do Until EOF(1)
                    List_line = LineInput(1)
                    ReDim work(n_max)
                    Line_Analysis_IO(List_line, work, n_max)
                    Str_buf = CStr(work(0))
                    Select Case Str_buf
                        Case "建物概要"
                            ' Records are matched by position: the first four 建物概要 lines fill
                            ' Data_Nam, Buk_jyusyo, Buk_youto and Buk_kouzou in that order. Any
                            ' further 建物概要 lines are counted but ignored, and lines with other
                            ' keys are skipped.
                            Select Case stb_n
                                Case 0
                                    Data_Nam = CStr(work(1))
                                Case 1
                                    Buk_jyusyo = CStr(work(1))
                                Case 2
                                    Buk_youto = CStr(work(1))
                                Case 3
                                    Buk_kouzou = CStr(work(1))
                            End Select
                            stb_n += 1
                        Case "建物規模"
                            ' The first five 建物規模 lines fill their fields in order, in the same
                            ' way.
                            Select Case wk_n
                                Case 0
                                    Buk_kenci_org = CStr(work(1))
                                Case 1
                                    Buk_nobe_org = CStr(work(1))
                                Case 2
                                    Buk_xspn = CStr(work(1))
                                Case 3
                                    Buk_yspn = CStr(work(1))
                                Case 4
                                    Buk_zspn = CStr(work(1))
                            End Select
                            wk_n += 1
                    End Select
                Loop
                FileClose(1)
            End If
        End If
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        '「工事区分」の表示
        ReDim Calc_Koj_Kbn_nam(Calc_Koj_Kbn_n)
        ReDim Calc_Koj_Kbn_meisyou(Calc_Koj_Kbn_n)
        ' The leading blank item and the skipped blank names mean a combo index is not the array
        ' index. For example, if name 1 is blank, combo item 2 shows name 2.
        ComboBox_koujikubun.Items.Add("")
        For i = 0 To Calc_Koj_Kbn_n
            Calc_Koj_Kbn_nam(i) = mas_Koj_kbn_nam(i)                            '工事区分名称
            Calc_Koj_Kbn_meisyou(i) = mas_Koj_kbn_meisyou(i)                    '工事区分名称(名称)
            If Len(Trim(Calc_Koj_Kbn_nam(i))) > 0 Then
                ComboBox_koujikubun.Items.Add(Calc_Koj_Kbn_nam(i))
            End If
        Next i
        ' Only entries with a blank name get defaults, and each is filled only when it is empty
        ' and the building value is present. For example, a blank-named entry with an empty
        ' mas_Koj_kbn_ken takes Buk_kenci_org "500".
        For i = 0 To Calc_Koj_Kbn_n
            If Not Len(Trim(Calc_Koj_Kbn_nam(i))) > 0 Then
                If Len(Trim(mas_Koj_kbn_ken(i))) <= 0 And Len(Trim(Buk_kenci_org)) > 0 Then
                    mas_Koj_kbn_ken(i) = Buk_kenci_org
                End If
                If Len(Trim(mas_Koj_kbn_nob(i))) <= 0 And Len(Trim(Buk_nobe_org)) > 0 Then
                    mas_Koj_kbn_nob(i) = Buk_nobe_org
                End If
            End If
        Next i
        '「総合仮設」「特殊仮設項目」・・・コンボボックスにセット
        For i = 0 To mas_Koj_syu_n
            If Len(Trim(mas_Koj_syu_nam(i))) > 0 Then
                ComboBox_sougou.Items.Add(mas_Koj_syu_nam(i))
            End If
        Next i
        ' 開口リスト is always appended after the master names, so it is the last item.
        ComboBox_sougou.Items.Add("開口リスト")
        '判定率選択
        ComboBox_hantei.Items.Add("±5%")
        ComboBox_hantei.Items.Add("±10%")
        ComboBox_hantei.Items.Add("±15%")
        ComboBox_hantei.Items.Add("±20%")
        ComboBox_hantei.Items.Add("±25%")
        ComboBox_hantei.Items.Add("±30%")
        ComboBox_hantei.Text = "±5%"
        '判定率
        han_rit = 10
        'データグリッド・フォーマット整備
        Call Set_DataGrid_Format()
        '積み算出・計算工事区分初期化
        Koj_Kbn_file = ""
        ' For example, Data_Dir "C:\D" and Koj_kind "RC" give "C:\D\Check_List_RC.dat".
        Check_File_path = Data_Dir & "\" & "Check_List_" & Koj_kind & ".dat"
        Call Get_Flo_menseki()
        '計算データの取得
        '以前計算書ができている場合
        Call Get_Data()
        '判定率
        Call Set_hantei_rit()
        'チェック項目           増えた場合+1
        Check_List_n = 6
        ' Indexes 0 to 6 give seven items copied from the tab names, so マッチング at index 7 is not
        ' offered in ComboBox_matchi.
        ReDim Check_List_nam(Check_List_n)
        'チェック項目を「 照会コンボボックス」にセット
        For i = 0 To Check_List_n
            Check_List_nam(i) = tab_Nam(i)
            ComboBox_matchi.Items.Add(Check_List_nam(i))
        Next i
        '判定
        han_n = 7
        ' Eight judgment marks, with index 0 as the blank choice.
        ReDim han_nam(han_n)
        han_nam(0) = ""
        han_nam(1) = "OK"
        han_nam(2) = "NO"
        han_nam(3) = "N/A"
        han_nam(4) = "※"
        han_nam(5) = "○"
        han_nam(6) = "×"
        han_nam(7) = "△"
        'kig
        kig_n = 4
        ' Five symbols, again with index 0 blank.
        ReDim kig_nam(kig_n)
        kig_nam(0) = ""
        kig_nam(1) = "＝"
        kig_nam(2) = "≒"
        kig_nam(3) = "≧"
        kig_nam(4) = "∈"
    End Sub
    Private Sub Form_Check_List_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Menu_Rock_Off()
    End Sub
End Class
