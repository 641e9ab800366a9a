' Runs the RC 積算 manual take-off form. On load it takes Add_Position from the start argument and
' uses it to set the form title and file paths. It then loads the master tables in a fixed order,
' collects the RC 工種 names, and fills DataGridView1 with one row for each 区分番号 header in the data
' file. If a master routine returns text in ks_syu, load stops with a message and the grid is not
' filled. On close it writes the data back, warns about 区分 headers with no take-off lines and
' about rows whose 工事区分 is not in the master, and deletes the Temp work files. If only one grid
' row remains and the user answers Yes, it also deletes the data file and every per-工事区分 work,
' report, sort and error file, using the paths set at load.
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------
    '　［　Form_Manual_RC load ］
    '--------------------------------------------------------------------------------
    Private Sub Form_Manual_Kutai_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ks_syu As String
        Dim j As Short
        Dim m As Short

        ' Add_Position selects the entry in Add_kbn_nam and tek_Data_nam, so it must be set before
        ' the title and any path is built.
        Add_Position = Add_Manual_StartingArgument
        If screen_Input Then
            WindowState = FormWindowState.Maximized
        End If

        Taitol = Add_kbn_nam(Add_Position) + "積算"

        ' Menu_Rock_On is paired with Menu_Rock_Off, which runs at the end of FormClosed.
        Menu_Rock_On()

        Menu_Rock_File(Me.Name)

        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off

        ' Temp_Path_name_Header is kept for FormClosed, which builds the Temp wildcard pattern
        ' from it.
        Temp_Path_name_Header = "\" + tek_Data_nam(Add_Position)
        Data_path = Data_Dir + Temp_Path_name_Header + ".dat"
        Input_List_path = Data_Dir + "\" + Add_kbn_nam(Add_Position) + "_InputList.dat"  '2018/02/01

        Label_Add_koumoku.Text = Add_Koumoku_Function

        Call Get_Koj_Kbn_master()    '工事区分のマスター取得

        Call Get_Bui_master_Kutai()  '部分名のマスター取得

        ks_syu = ""
        ' ks_syu is cleared first because each master routine reports a problem by leaving text in
        ' it; any non-blank text stops the load before the grid is filled.
        Call Get_Koj_Syu_master(ks_syu)    '工種のマスター取得
        If Len(Trim(ks_syu)) > 0 Then
            smsg = ks_syu + "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' This is a two-pass fill: the first pass counts the 工種 whose 区分 contains "RC", and the
        ' second copies their names. For example, 3 matches out of 5 give wk_ksy_n = 3, so the
        ' array runs from 0 to 3, slots 0 to 2 are filled and slot 3 stays Nothing.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)
        For j = 0 To mas_Koj_syu_n
            ' InStr returns the 1-based position of the match, so any 区分 that contains "RC"
            ' anywhere counts as True.
            If InStr(1, mas_Koj_syu_kbn(j), "RC") Then
                wk_ksy_n += 1
            End If
        Next

        ReDim wk_ksy_nam(wk_ksy_n)
        m = 0
        For j = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(j), "RC") Then
                wk_ksy_nam(m) = mas_Koj_syu_nam(j)
                m += 1
            End If
        Next

        Call Copy_Rc_master()    'RC工種のコピー

        ' ks_syu is not cleared again here; it is already blank, because the check above exits on
        ' any text.
        Call Get_Bui_nam_master(Add_Position + 1, ks_syu)    '部位名の取得
        If Len(Trim(ks_syu)) > 0 Then
            smsg = ks_syu + "部位ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Call Get_Tani_master()   '単位マスター取得

        Call Set_RcKutai_master(ks_syu)    'RC工事マスター取得

        ' Set_RcKutai_master reports through the same ks_syu variable, which is still blank from
        ' the 部位 check.
        If Len(Trim(ks_syu)) > 0 Then
            smsg = ks_syu + " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Call Get_Koumoku_master()    '項目マスター取得

        ks_syu = ""
        Call Get_Barzai_master(ks_syu)
        ' Unlike the earlier checks, this one does not trim, so a message made only of spaces
        ' would still stop the load. The message is shown exactly as returned, with no title.
        If Len(ks_syu) > 0 Then
            ans = MessageBox.Show(ks_syu, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Call Get_rc_vol_Z()    '躯体の体積

        Call Get_Bar_pos_Add()

        Call Set_DataGrid_Format()

        Call Get_InputData_List()    '2018/02/01

        '******************************************
        Call Start_DataGridview1()
        '******************************************

        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl1.TabPages(0).Text = "拾い入力"
        TabControl1.TabPages(1).Text = "検索･置換"
        TabControl1.TabPages(2).Text = "項目ﾏｽﾀｰ"
        TabControl1.TabPages(3).Text = "入力ﾃﾞｰﾀ"

        ' The column count is copied so that the jump logic sees this grid's width.
        RckutaiGrid_Col_n = Grid101_Col_n    'ジャンプ用ｶﾗﾑ数
        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

    '--------------------------------------------------------------------------------
    '　［　終了　：　Form_Manual_RC　]
    '--------------------------------------------------------------------------------
    Private Sub Form_Manual_Kutai_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Int32
        Dim k As Int16
        Dim Data_buf As String
        Dim Temp_path_Header As String
        Dim pen As Int32
        Dim point As Boolean
        Dim temp_kj_kbn As String
        Dim Line_buf As String
        Dim Spara_Max As Short
        Dim Sparam() As Object
        Dim j As Short
        Dim Chk_ok As Boolean
        Dim temp_K_nam As String

        ' The zero-take-off scan below reads Data_path only after these three calls, so it checks
        ' whatever they leave in the file.
        Call Put_data()

        Call Connection_Data()

        Call Put_InputData_List()

        If Len(Dir(Data_path, vbNormal)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                point = False
                temp_kj_kbn = ""
                ' Example: header A, header B, a take-off line, then end of file. The warning
                ' fires for A when B is read, and nothing fires for B.
                Do While Not EOF(1)
                    ' A header whose next non-blank line is another header, or which ends the file,
                    ' has no take-off lines, so it is reported at that header or after the loop.
                    ' Blank lines neither set nor clear the flag.
                    Line_buf = LineInput(1)
                    If Len(Trim(Line_buf)) > 0 Then
                        Spara_Max = 20
                        ReDim Sparam(Spara_Max)
                        ReDim Sparam(Spara_Max)
                        Call Line_Analysis_IO(Line_buf, Sparam, Spara_Max)
                        ' Only an exact "区分番号" in field 1 counts as a header here.
                        ' Start_DataGridview1 is looser and accepts the word anywhere in the line.
                        If Sparam(1) = "区分番号" Then
                            If point Then
                                smsg = "区分番号＜" + temp_kj_kbn + "＞。拾いがｾﾞﾛ件です！"
                                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            point = True
                            temp_kj_kbn = Sparam(2)
                        Else
                            point = False
                        End If
                        pen = pen + 1
                    End If
                Loop
                If point Then
                    smsg = "区分番号＜" + temp_kj_kbn + "＞。拾いがｾﾞﾛ件です！"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' File number 1 must be closed here, because other routines open the same number.
                FileClose(1)
            End If
        End If

        '------------------------------------------------------------------------
        '工事区分の不一致をﾁｪｯｸアラーム
        '------------------------------------------------------------------------
        For j = 0 To DataGridView1.RowCount - 1
            ' Column 6 holds the 工事区分 name. It is matched after trimming against every master
            ' entry from 0 to mas_Koj_kbn_n inclusive.
            If Len(Trim(DataGridView1(6, j).Value)) > 0 Then
                temp_K_nam = Trim(DataGridView1(6, j).Value)
                Chk_ok = False
                For k = 0 To mas_Koj_kbn_n
                    If temp_K_nam = Trim(mas_Koj_kbn_nam(k)) Then
                        Chk_ok = True
                        Exit For
                    End If
                Next
                If Chk_ok = False Then
                    smsg = "区分番号＜" + Trim(DataGridView1(0, j).Value) + "＞【" + temp_K_nam + "】工事区分がマスターにありません。" + vbCrLf + _
                            "集計漏れになります。" + vbCrLf + "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ' This Exit For leaves the row loop, so only the first row with an unknown
                    ' 工事区分 is reported.
                    Exit For
                End If
            End If
        Next

        '-----------------------------------------------------
        Temp_path_Header = Data_Dir + "\Temp" + Temp_Path_name_Header + "_*.tmp"
        ' Dir is checked first so that Kill runs only when at least one file matches the wildcard.
        ' Kill then deletes every Temp work file for this data name.
        If Len(Dir(Temp_path_Header, vbNormal)) > 0 Then Kill(Temp_path_Header)

        ' A grid with a single row is treated as having zero 区分 entries and offers to delete all
        ' related files.
        If DataGridView1.RowCount = 1 Then
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Both No and Cancel take this branch, so every file is kept and the form still
            ' closes.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                '追加・拾い入力のキャプチャーデーターを削除する
                If Len(Dir(Data_path, vbNormal)) > 0 Then
                    ' A file of length zero gives False here, so an empty data file is left in
                    ' place.
                    If FileLen(Data_path) Then
                        Kill(Data_path)
                    End If
                End If

                ' err_mes_path is rebuilt with one slot per 工事区分 index, and each slot is filled in
                ' the loop below.
                ReDim err_mes_path(mas_Koj_kbn_n, 0)    '工事区分毎のPathで再ｾｯﾄ

                For j = 0 To mas_Koj_kbn_n
                    Dim Temp_path_buf As String
                    Temp_path_buf = ""
                    If Len(Trim(mas_Koj_kbn_nam(j))) > 0 Then
                        ' Each file name gets the 工事区分 name plus "_" as a prefix. For example,
                        ' name X gives Temp\X_<Add_kbn_nam>_err.dat. A blank name gives no prefix,
                        ' so that index deletes the unprefixed files.
                        Temp_path_buf = Trim(mas_Koj_kbn_nam(j) + "_")
                    End If
                    '演算中の工種エラーﾒッセｰｼﾞﾌｧｲﾙ
                    err_mes_path(j, 0) = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_err.dat"
                    '演算中の工種ﾜｰｸファイル
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + tek_Data_nam(Add_Position) + ".tmp"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        If FileLen(Data_buf) Then
                            Kill(Data_buf)
                        End If
                    End If
                    '手拾い目次残差
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_手拾_目次.txt"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        If FileLen(Data_buf) Then
                            Kill(Data_buf)
                        End If
                    End If
                    '手拾い頁No残差
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_手拾_頁No.tmp"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        If FileLen(Data_buf) Then
                            Kill(Data_buf)
                        End If
                    End If
                    '手拾い明細残差
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_手拾_明細.txt"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        If FileLen(Data_buf) Then
                            Kill(Data_buf)
                        End If
                    End If
                    '部位集計
                    For i = 0 To 4
                        Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_部位集計_" + Trim(Str(i)) + ".tmp"
                        If Len(Dir(Data_buf, vbNormal)) > 0 Then
                            Kill(Data_buf)
                        End If
                    Next
                    '部位集計表
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_部位集計表.txt"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        Kill(Data_buf)
                    End If
                    '工種集計表
                    Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_工種集計表.txt"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        Kill(Data_buf)
                    End If
                    '部位・工種計算表(集計)
                    Data_buf = Data_Dir + "\Output\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_積算書.txt"
                    If Len(Dir(Data_buf, vbNormal)) > 0 Then
                        Kill(Data_buf)
                    End If

                    ' There is one sort file for each 工種 in the master, not only the RC 工種.
                    For i = 0 To mas_Koj_syu_n
                        Data_buf = Data_Dir + "\Temp\" + Temp_path_buf + Add_kbn_nam(Add_Position) + "_" + mas_Koj_syu_nam(i) + "_Sort.dat"
                        If Len(Dir(Data_buf, vbNormal)) > 0 Then
                            Kill(Data_buf)
                        End If
                    Next

                    If Len(Dir(err_mes_path(j, 0), vbNormal)) > 0 Then
                        Kill(err_mes_path(j, 0))
                    End If

                Next
            End If
        End If

        ' Releases the lock taken by Menu_Rock_On at load. It runs whether or not the files were
        ' deleted.
        Menu_Rock_Off()
    End Sub

    '********************************************************************************
    'Dataｸﾞﾘｯﾄﾞに登録し始めのDataｸﾞﾘｯﾄﾞ1用ﾙｰﾁﾝ
    '********************************************************************************
    Private Sub Start_DataGridview1()
        Dim Temp_buf As String
        Dim id As Short
        Dim Spara_Max As Short
        Dim Sparam() As Object
        Dim i As Short

        Spara_Max = 20
        ReDim Sparam(Spara_Max)

        Temp_buf = ""
        If Len(Dir(Data_path, vbNormal)) > 0 Then
            If FileLen(Data_path) > 0 Then

                FileOpen(1, Data_path, OpenMode.Input)

                id = 0
                Do While Not EOF(1)
                    Temp_buf = LineInput(1)
                    ' Only lines containing 区分番号 become rows. A line whose field 0 parses blank is
                    ' skipped without advancing id.
                    If InStr(1, Temp_buf, "区分番号") Then
                        ReDim Sparam(Spara_Max)
                        Call Line_Analysis_IO(Temp_buf, Sparam, Spara_Max)
                        If Len(Trim(Sparam(0))) = 0 Then
                            Continue Do
                        End If
                        DataGridView1.Rows.Add()
                        For i = 0 To Grid1_Col_n
                            ' Fields from 2 onward fill columns 0 to Grid1_Col_n, so field 2 is
                            ' the 区分番号 shown in column 0.
                            DataGridView1.Item(i, id).Value = Sparam(i + 2)
                        Next
                        ' A row whose column 2 starts with "×" is shaded grey across all columns.
                        ' Any other row is white, with column 0 shown light green and column 5
                        ' light cyan.
                        If Mid(DataGridView1.Item(2, id).Value, 1, 1) = "×" Then
                            For i = 0 To Grid1_Col_n
                                DataGridView1.Item(i, id).Style.BackColor = Color.LightGray
                            Next
                        Else
                            For i = 0 To Grid1_Col_n
                                DataGridView1.Item(i, id).Style.BackColor = Color.White
                            Next
                            DataGridView1.Item(0, id).Style.BackColor = Color.LightGreen
                            DataGridView1.Item(5, id).Style.BackColor = Color.LightCyan
                        End If
                        id += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' This call runs even when Data_path is missing or empty, in which case the grid has no
        ' rows.
        Call Manual_Kutai_Development(Data_path)

    End Sub
End Class
