' Drives an input form that edits the records of the file S個別梁_Input.dat in the data folder. On
' load, it locks the menu and fills shared master arrays through helper routines, stopping early
' when a master check reports text. It then builds the steel work-type name list, reads three
' optional list files into name arrays, fills the combo boxes and loads the grid from Data_path.
' On close, Put_Data writes the data back first, then temp files are deleted and related files may
' be removed when the grid holds only one row. It then warns about rows whose column 6 is not in
' the work-division master and finally releases the menu lock taken at load.
Option Strict Off
Option Explicit On

Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    '
    '
    '
    '

    Private Sub Form_Skobetu_Gir_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim j As Short
        Dim wkstr As String = ""
        '
        Visible = True
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        '
        Call Menu_Rock_On()                 ' ﾒﾆｭｰのﾛｯｸ
        Call Menu_Rock_File(Me.Name)        ' ﾌｧｲﾙのﾛｯｸ
        Me.WindowState = FormWindowState.Maximized
        '
        Data_path = Data_Dir & "\S個別梁_Input.dat"         ' S個別梁
        '
        Call Get_Gir_Lst_Count()            ' 梁ﾘｽﾄ数の取得
        Call Get_Col_Lst_Count()            ' 柱ﾘｽﾄ数の取得
        Call Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)    ' 梁ﾃﾞｰﾀの展開
        Call Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)    ' 柱ﾃﾞｰﾀの展開
        '
        Call Get_Koj_Kbn_master()
        ' The routine reports a problem by returning text in wkstr. Under Option Strict Off a
        ' nonzero Len counts as True, so any non-blank text shows the message and ends Load before
        ' the grid is filled.
        Call Get_Koj_Syu_master(wkstr)      ' 工事種のﾏｽﾀｰ
        If Len(Trim(wkstr)) Then
            smsg = wkstr & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        '
        wk_ksy_n = 0                                ' 鉄骨工事種の数
        ' Two passes over the same master, first counting and then copying. For kbn values "S",
        ' "RC" and "SRC", both "S" and "SRC" contain S, so wk_ksy_n becomes 2 and j fills indices
        ' 0 and 1 in master order.
        ReDim wk_ksy_nam(wk_ksy_n)                  ' 工事種名称
        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "S") Then
                wk_ksy_n += 1                       ' 工事種の数
            End If
        Next
        ReDim wk_ksy_nam(wk_ksy_n)                  ' 工事種名称
        j = 0
        For i = 0 To mas_Koj_syu_n                  ' 鉄骨工事種名
            If InStr(1, mas_Koj_syu_kbn(i), "S") Then
                wk_ksy_nam(j) = mas_Koj_syu_nam(i)
                j = j + 1
            End If
        Next
        '
        wkstr = ""
        ' wkstr is cleared first because it still holds the earlier result. When the check at 73
        ' runs, wkstr is already blank, since a non-blank result here would have ended Load.
        Call Set_SKutai_master(wkstr)
        If Len(Trim(wkstr)) Then
            smsg = wkstr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        '
        Call Copy_S_master()
        Call Get_Tani_master()
        Call Get_rc_vol_Z()        ' 層名称を読む
        Call Get_rc_vol_XY()
        ' A missing first layer name only warns; Load carries on.
        If Len(Trim(rc_vol_Z_nam(0))) = 0 Then
            ans = MessageBox.Show("層名称が入力されていません。続行できません。", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        '
        Call Set_SKutai_master(wkstr)
        If Len(Trim(wkstr)) Then
            smsg = wkstr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        '
        Call Get_Steel_pos_Add()        ' 鉄骨位置のﾏｽﾀｰ
        ' The label shows Steel_htb_zai as it stands after Get_Steel_pos_Add.
        Label_Bolt_syu.Text = "標準HTB：" & Steel_htb_zai
        Call Get_Steel_Zsyu_Add(wkstr)  ' 鉄骨種類のﾏｽﾀｰ
        If Len(Trim(wkstr)) Then
            smsg = wkstr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' *****************   鉄骨継手ﾘｽﾄ (個別入力)   *****************
        '                     "Ste_Jnt_Lst.dat"
        '               写真帳の"jntlist"のﾃﾞｰﾀ読込
        ' **************************************************************
        ReDim jntList_nam(jntList_n)
        ' The file is read in two passes on file number 201. The first pass counts lines whose
        ' field 1 is non-blank. Seek(201, 1) rewinds to the first byte, and the second pass stores
        ' "field1___field2". For example, 3 such lines give jntList_n = 2 and indices 0 to 2. With
        ' no counted lines, jntList_n keeps its prior value.
        wkstr = Data_Dir & "\Ste_Jnt_Lst.dat"
        ' Dir returns an empty string when the file is absent, and a zero-length file is skipped,
        ' so jntList_nam then keeps only the size set above.
        If Len(Dir(wkstr)) Then
            If FileLen(wkstr) Then                      ' Zero ﾊﾞｲﾄ ﾌｧｲﾙでない
                Dim Line_I_n As Short = 30              ' 項目の数
                Dim M_Line_I(Line_I_n) As Object
                Dim Line_Inp As String = ""
                Dim cnt As Integer = 0
                FileOpen(201, wkstr, OpenMode.Input)
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    ' The ReDim just before this clears the previous line's fields, so a short
                    ' line cannot carry over values from the line read before it.
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then cnt = cnt + 1
                Loop
                If cnt > 0 Then jntList_n = cnt - 1
                ReDim jntList_nam(jntList_n)
                Seek(201, 1)
                j = 0
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then
                        jntList_nam(j) = M_Line_I(1) & "___" & M_Line_I(2)
                        j = j + 1
                    End If
                Loop
                FileClose(201)
            End If
        End If
        '
        ' ************************    鉄骨小梁追加ﾘｽﾄ   *********************
        '                      "Ste_Pin_Lst.dat"
        '              写真帳の"sigList"のﾃﾞｰﾀ読込
        ' **************************************************************
        ReDim sigList_nam(sigList_n)
        ' Same two-pass scheme as the joint list, filling sigList_nam with "field1___field2". File
        ' 201 is free again because the block above closed it.
        wkstr = Data_Dir & "\Ste_Pin_Lst.dat"
        If Len(Dir(wkstr)) Then
            If FileLen(wkstr) Then                          ' Zero ﾊﾞｲﾄ ﾌｧｲﾙでない
                Dim Line_I_n As Short = 30      ' 項目の数
                Dim M_Line_I(Line_I_n) As Object
                Dim Line_Inp As String = ""
                Dim cnt As Integer = 0
                FileOpen(201, wkstr, OpenMode.Input)
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then cnt = cnt + 1
                Loop
                If cnt > 0 Then sigList_n = cnt - 1
                ReDim sigList_nam(sigList_n)
                Seek(201, 1)
                j = 0
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then
                        sigList_nam(j) = M_Line_I(1) & "___" & M_Line_I(2)
                        j = j + 1
                    End If
                Loop
                FileClose(201)
            End If
        End If
        '
        ' 鉄骨　その他のﾏｽﾀｰ
        else_n = 0
        ' Unlike the two lists above, the count is reset to 0 first, so with no file both arrays
        ' hold a single empty slot.
        ReDim else_nam(else_n)
        ReDim else_zok(else_n)
        wkstr = Data_Dir & "\mas_koz_Else.dat"
        If Len(Dir(wkstr)) Then
            If FileLen(wkstr) Then                      ' Zero ﾊﾞｲﾄ ﾌｧｲﾙでない
                Dim Line_I_n As Short = 30              ' 項目の数
                Dim M_Line_I(Line_I_n) As Object
                Dim Line_Inp As String = ""
                Dim cnt As Integer = 0
                FileOpen(201, wkstr, OpenMode.Input)
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then cnt = cnt + 1
                Loop
                If cnt > 0 Then else_n = cnt - 1
                ReDim else_nam(else_n)
                ReDim else_zok(else_n)
                Seek(201, 1)
                j = 0
                Do Until EOF(201)
                    Line_Inp = LineInput(201)
                    ReDim M_Line_I(Line_I_n)
                    Call Line_Analysis_IO(Line_Inp, M_Line_I, Line_I_n)
                    If Len(Trim(M_Line_I(1))) Then
                        ' Each name joins fields 2, 4, 5 and 6 with "___", and else_zok takes
                        ' field 10 of the same line, so both arrays stay index-aligned.
                        else_nam(j) = M_Line_I(2) & "___" & M_Line_I(4) & "___" & M_Line_I(5) & "___" & _
                                      M_Line_I(6)
                        else_zok(j) = M_Line_I(10)
                        j = j + 1
                    End If
                Loop
                FileClose(201)
            End If
        End If
        '
        Call Set_DataGrid_Format()
        Call Start_DataGridview1()       ' DataGridView1の開始
        '
        Combo_calc.Items.Add("")
        Combo_calc.Items.Add("基本ｽﾊﾟﾝ直接入力")
        Combo_calc.Items.Add("内法長さ直接入力")
        Combo_calc.Items.Add("自動")
        '
        Combo_hou.Items.Add("X")
        Combo_hou.Items.Add("Y")
        '
        Combo_pos.Items.Add("中央材のみ")
        Combo_pos.Items.Add("中央材+両端")
        Combo_pos.Items.Add("中央材+ｉ端")
        Combo_pos.Items.Add("中央材+ｊ端")
        '
        Combo_sigL.Items.Add("")
        Combo_sigL.Items.Add("裏ｽﾁﾌﾅ拾う")
        '
        Combo_sigR.Items.Add("")
        Combo_sigR.Items.Add("裏ｽﾁﾌﾅ拾う")
        '
        Combo_jntL.Items.Add("")
        Combo_jntL.Items.Add("部材芯から")
        Combo_jntL.Items.Add("部材面から")
        Combo_jntL.Items.Add("基準線から")
        '
        Combo_jntR.Items.Add("")
        Combo_jntR.Items.Add("部材芯から")
        Combo_jntR.Items.Add("部材面から")
        Combo_jntR.Items.Add("基準線から")
        '
        Combo_yoko.Items.Add("")
        Combo_yoko.Items.Add("横使い")
        '
        DataGrid_Col_max_n = Math.Max(Grid1_Col_n, Grid101_Col_n)
        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

    ''' <summary>
    ''' Put_Data runs first so the grid is written out before any temp or input file is deleted
    ''' below.
    ''' </summary>
    Private Sub Form_Skobetu_Gir_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer
        Dim j As Integer
        Dim data_file As String
        Dim file As String
        Dim wkstr As String
        Dim wkstr1 As String
        '
        Call Put_Data()
        '
        file = Data_Dir & "\Temp\" & Taitol & "_*.tmp"
        ' Kill accepts the wildcard and removes every match. The Dir check skips the call when
        ' nothing matches, because Kill raises an error in that case.
        If Len(Dir(file)) Then Kill(file)
        'データが無い場合Input_データを削除
        If DataGridView1.RowCount = 1 And Len(Dir(Data_path)) > 0 Then
            ' A row count of 1 is treated as no records. Yes removes the input file and, for each
            ' work division, its aggregate and input temp files. No or Cancel keeps them all.
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                If Len(Dir(Data_path)) Then Kill(Data_path)
                wkstr = "S個別"
                For j = 0 To mas_Koj_kbn_n
                    '
                    ' Temp内の集計を削除する
                    wkstr1 = ""
                    If Len(Trim(mas_Koj_kbn_nam(j))) Then
                        wkstr1 = Trim(mas_Koj_kbn_nam(j) & "_")
                    End If
                    data_file = Data_Dir & "\Temp\" & wkstr1 & wkstr & "_集計.tmp"
                    ' ファイルが存在するかどうか
                    If Len(Dir(data_file)) Then Kill(data_file)
                    '
                    For i = 0 To rc_vol_Z_nam_n
                        If Len(Trim(rc_vol_Z_nam(i))) Then
                            data_file = Data_Dir & "\Temp\" & wkstr1 & wkstr & "_集計_" & Trim(rc_vol_Z_nam(i)) & ".tmp"
                            ' ファイルが存在するかどうか
                            If Len(Dir(data_file)) Then Kill(data_file)
                        End If
                    Next
                    '
                    data_file = Data_Dir & "\Temp\" & wkstr1 & Taitol & "_Input.tmp"
                    ' ファイルが存在するかどうか
                    If Len(Dir(data_file)) Then Kill(data_file)
                    data_file = Data_Dir & "\Temp\" & wkstr1 & Taitol & "_Input_err.dat"
                    ' ファイルが存在するかどうか
                    If Len(Dir(data_file)) Then Kill(data_file)
                Next
            Else
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
        ' Each row's column 6 is matched against the trimmed master names, with one warning per
        ' unmatched row. Closing still continues after the warnings.
        For i = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(6, i).Value)) > 0 Then
                Dim s As String = Trim(DataGridView1.Item(6, i).Value)
                Dim flg As Boolean = False
                For j = 0 To mas_Koj_kbn_n
                    If s = Trim(mas_Koj_kbn_nam(j)) Then
                        flg = True
                        Exit For
                    End If
                Next
                If flg = False Then
                    smsg = "区分番号＜" & Trim(DataGridView1.Item(0, i).Value) & "＞【" & s & "】工事区分がマスターにありません。" & vbCrLf &
                           "集計漏れになります。" & vbCrLf &
                           "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If
        Next

        ' 材端ﾙｰﾌ要素
        wkstr = Data_Dir & "\Temp\Gir_Ele_*.tmp"
        ' Element temp files for beams and columns are removed on every close, whatever the
        ' earlier answer was.
        If Len(Dir(wkstr)) Then Kill(wkstr)
        '
        ' 柱の通し要素
        wkstr = Data_Dir & "\Temp\Col_Ele_*.tmp"
        If Len(Dir(wkstr)) Then Kill(wkstr)
        '
        Call Menu_Rock_Off()                ' ﾒﾆｭｰのﾛｯｸ解除
    End Sub

    ''' <summary>
    ''' Only lines containing "区分番号" whose field 0 is non-blank become rows. Field i+2 goes to
    ''' column i, so fields 2 through Grid1_Col_n+2 fill the row. j counts only the added rows, so
    ''' skipped lines leave no gaps. Up to 40 fields are parsed per line.
    ''' </summary>
    Private Sub Start_DataGridview1()
        Dim i As Short
        Dim j As Short
        '
        Dim code As Short = 40
        Dim M_Line_I(code) As Object
        '
        Dim Line_Inp As String
        Line_Inp = ""
        If Len(Dir(Data_path)) Then
            If FileLen(Data_path) Then
                FileOpen(1, Data_path, OpenMode.Input)
                j = 0
                Do Until EOF(1)
                    Line_Inp = LineInput(1)
                    If InStr(1, Line_Inp, "区分番号") Then
                        ReDim M_Line_I(code)
                        Call Line_Analysis_IO(Line_Inp, M_Line_I, code)
                        If Len(Trim(M_Line_I(0))) Then
                            DataGridView1.Rows().Add()
                            For i = 0 To Grid1_Col_n
                                DataGridView1.Item(i, j).Value = M_Line_I(i + 2)
                            Next
                            ' 背景色をグレーにする
                            If Mid(DataGridView1.Item(2, j).Value, 1, 1) = "×" Then
                                For i = 0 To Grid1_Col_n
                                    DataGridView1.Item(i, j).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For i = 0 To Grid1_Col_n
                                    DataGridView1.Item(i, j).Style.BackColor = Color.White
                                Next
                                DataGridView1.Item(0, j).Style.BackColor = Color.LightGreen
                                DataGridView1.Item(1, j).Style.BackColor = Color.LightYellow
                                DataGridView1.Item(5, j).Style.BackColor = Color.LightCyan
                            End If
                            j = j + 1
                        End If
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' This runs even when Data_path is absent or empty, after the grid has been filled.
        Call S_Kobetu_Gir_Development(Data_path)        ' データの展開
    End Sub

    ''' <summary>
    ''' The three steps run in this order: Calc_Keisan, then S_Kobetu_Gir_Put, then Connection_Data.
    ''' FormClosed calls them before it deletes any file.
    ''' </summary>
    Private Sub Put_Data()
        Call Calc_Keisan()
        Call S_Kobetu_Gir_Put()
        ' ** コネクション打ち込み **
        Call Connection_Data()
    End Sub
End Class
