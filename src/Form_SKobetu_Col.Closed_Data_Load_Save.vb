' Persists and restores the per-division data this form edits, keeping one detail file per
' division number in the Temp folder and a combined file at Data_path. Start_DataGridview1 fills
' the division list from the combined file's division records, and Manual_Kutai_Get loads one
' division's detail file into the form's text boxes, combos and two detail grids. On close,
' Put_Data recalculates, rewrites the current row's detail file and concatenates every row's
' detail file into the combined file; only after that are the per-division temp files deleted.
' Closing also offers to remove related files when the list is empty, warns about unregistered
' work divisions and unlocks the menu.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    Private Sub Form_Skobetu_Col_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Must run before the wildcard Kill below, because Connection_Data reads the per-division
        ' temp files that the Kill removes.
        Put_Data()

        '区分のないシートは消去する
        Dim fname As String
        Dim i, j, k, rtn_i, rtn_j As Integer
        Dim dbName, sstr As String

        ' The pattern Taitol_*.tmp matches every per-division detail file and also Work.tmp, so
        ' none of them survive closing.
        fname = Data_Dir & "\Temp\" & Taitol & "_*.tmp"
        If Len(Dir(fname)) > 0 Then Kill(fname)

        'データー件数がｾﾞﾛの場合
        If DataGridView1.RowCount() = 1 And Len(Dir(Data_path)) > 0 Then
            ' A row count of 1 is treated as no entries, and the prompt only appears when the
            ' combined file still exists.
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' No and Cancel both keep the files; only Yes deletes them.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If Len(Dir(Data_path)) > 0 Then Kill(Data_path)

                Dim sObjName As String = "S個別"
                ' For each master work-division name, deletes the temp files whose names carry
                ' that name as a prefix; a blank name gives an empty prefix, so the unprefixed
                ' files are removed too.
                For i = 0 To mas_Koj_kbn_n
                    dbName = ""
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        ' The underscore is appended before trimming, so a name "A" gives the
                        ' prefix "A_".
                        dbName = Trim(mas_Koj_kbn_nam(i) & "_")
                    End If
                    sstr = Data_Dir & "\Temp\" & dbName & sObjName & ("_集計.tmp")
                    If Len(Dir(sstr)) > 0 Then Kill(sstr)

                    For j = 0 To rc_vol_Z_nam_n
                        If Len(Trim(rc_vol_Z_nam(j))) > 0 Then
                            ' With prefix "A_" and volume name "X" this builds
                            ' Temp\A_S個別_集計_X.tmp; blank volume names are skipped.
                            sstr = Data_Dir & "\Temp\" & dbName & sObjName & ("_集計_" & Trim(rc_vol_Z_nam(j))) & ".tmp"
                            If Len(Dir(sstr)) > 0 Then Kill(sstr)
                        End If
                    Next

                    '断面表示の梁データ削除
                    sstr = Data_Dir & "\Temp\" & dbName & Taitol & ("_Input.tmp")
                    If Len(Dir(sstr)) > 0 Then Kill(sstr)
                    sstr = Data_Dir & "\Temp\" & dbName & Taitol & ("_Input_err.dat")
                    If Len(Dir(sstr)) > 0 Then Kill(sstr)
                Next i
            End If
        End If


        'グリッド内の工事区分の確認 MASTER登録されているか？
        Dim kjkbn As String
        Dim flg As Boolean
        ' Column 6 of each row holds the work division; a non-blank value is compared after
        ' trimming against every master name from index 0 to mas_Koj_kbn_n.
        For j = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(6, j).Value)) > 0 Then
                kjkbn = Trim(DataGridView1.Item(6, j).Value)
                flg = False
                For i = 0 To mas_Koj_kbn_n
                    If kjkbn = Trim(mas_Koj_kbn_nam(i)) Then
                        flg = True
                        Exit For
                    End If
                Next
                ' The warning is shown once per unmatched row and does not stop the form from
                ' closing.
                If flg = False Then
                    smsg = "区分番号＜" & Trim(DataGridView1.Item(0, j).Value) & "＞【" & kjkbn & "】工事区分がマスターにありません。" & vbCrLf
                    smsg = smsg & "集計漏れになります。" & vbCrLf
                    smsg = smsg & "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next j
        ' Both wildcard deletions run on every close, whether or not the list was empty.
        fname = Data_Dir & "\Temp\Gir_Ele_*.tmp"
        If Len(Dir(fname)) > 0 Then Kill(fname)

        fname = Data_Dir & "\Temp\Col_Ele_*.tmp"
        If Len(Dir(fname)) > 0 Then Kill(fname)

        'メニューのロック解除
        Call Menu_Rock_Off()
    End Sub

    Private Sub Start_DataGridview1()
        Dim si As Short
        Dim taima As Short = 40
        Dim strw() As Object
        Dim sRec As String = ""
        ReDim strw(taima)

        '入力有りの場合
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                ' File number 1 is used here and in Connection_Data; both close it before
                ' returning.
                FileOpen(1, Data_path, OpenMode.Input)
                Dim r As Short = 0
                Do Until EOF(1)
                    sRec = LineInput(1)
                    'データー項目処理
                    If InStr(1, sRec, "区分番号") <> 0 Then

                        ' The field array is re-dimensioned per record so values from a longer
                        ' earlier line cannot leak into a shorter one.
                        ReDim strw(taima)

                        Line_Analysis_IO(sRec, strw, taima)
                        ' A row is added and r counted only for records with a division number.
                        If Len(Trim(strw(0))) > 0 Then
                            DataGridView1.Rows.Add()
                            Dim c As Short
                            ' In the layout S_Kobetu_Col_Put writes, field 0 is the division
                            ' number, field 1 the record tag and the grid values start at field 2,
                            ' hence the offset of 2.
                            For c = 0 To Grid1_Col_n
                                ' r is the index of the row just added, so this relies on the grid
                                ' starting empty.
                                DataGridView1.Item(c, r).Value = strw(c + 2)
                            Next

                            ' A value in column 2 beginning with "×" greys the whole row;
                            ' otherwise the row is white with columns 0, 1 and 5 highlighted.
                            If Mid(DataGridView1.Item(2, r).Value, 1, 1) = "×" Then
                                For si = 0 To Grid1_Col_n
                                    DataGridView1.Item(si, r).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For si = 0 To Grid1_Col_n
                                    DataGridView1.Item(si, r).Style.BackColor = Color.White
                                Next
                                DataGridView1.Item(0, r).Style.BackColor = Color.LightGreen
                                DataGridView1.Item(1, r).Style.BackColor = Color.LightYellow
                                DataGridView1.Item(5, r).Style.BackColor = Color.LightCyan
                            End If

                            r += 1
                        End If
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' Called even when the combined file is missing or empty.
        Call S_Kobetu_Col_Development(Data_path)

    End Sub

    Private Sub Put_Data()

        ' Recalculation runs first so the values written next are current; Connection_Data then
        ' needs the fresh detail file for the current row.
        Calc_Keisan()
        Call S_Kobetu_Col_Put()
        Call Connection_Data()

    End Sub

    ''' <summary>
    ''' Writes only the currently selected row's detail file, overwriting it, as a set of tagged
    ''' records each beginning with the division number, Ele_k and the tag.
    ''' </summary>
    Private Sub S_Kobetu_Col_Put()

        Dim i, j As Short
        Dim file_name As String
        Dim w_put As String = ""

        '選択されていない場合
        If Not Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then Exit Sub

        Dim Ele_Id As String = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        ' The file name depends on the division number through Set_Ident_Code, and Connection_Data
        ' and Manual_Kutai_Get build the same name to find it.
        file_name = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & (".tmp")

        ' File number 11 is also opened by Connection_Data, which Put_Data calls right after this
        ' method closes it.
        FileOpen(11, file_name, OpenMode.Output)

        '区分
        w_put = Ele_Id & "区分番号"
        For j = 0 To Grid1_Col_n
            ' Every grid column is written, blank or not, so the reader can map fields by
            ' position.
            w_put = w_put & Ele_k & DataGridView1.Item(j, DataGridView1.CurrentCellAddress.Y).Value
        Next j
        PrintLine(11, w_put)

        '配置
        w_put = Ele_Id & "柱配置"
        w_put = w_put & Ele_k & Combo_calc.Text & Ele_k & Combo_pos.Text
        w_put = w_put & Ele_k & cfu.Text & Ele_k & inam.Text & Ele_k & spnl.Text & Ele_k & jnam.Text & Ele_k & spn_siki.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "柱脚"
        w_put = w_put & Ele_k & bpl_nam.Text & Ele_k & bpl_lvl.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "柱継手"
        w_put = w_put & Ele_k & jnt.Text
        w_put = w_put & Ele_k & jnt_Lvl.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "柱部材長"
        w_put = w_put & Ele_k & Edge_il.Text & Ele_k & Center_l.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "柱仕口"
        w_put = w_put & Ele_k & sig_i.Text & Ele_k & sig_j.Text
        w_put = w_put & Ele_k & Combo_sig_i.Text & Ele_k & Combo_sig_j.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "支点配置"
        w_put = w_put & Ele_k & buz_i.Text & Ele_k & lvl_i.Text & Ele_k & Combo_yoko_i.Text
        w_put = w_put & Ele_k & buz_j.Text & Ele_k & lvl_j.Text & Ele_k & Combo_yoko_j.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "オプション"
        w_put = w_put & Ele_k & sabi_kom.Text & Ele_k & sabi_pos.Text
        w_put = w_put & Ele_k & taika_Kom.Text & Ele_k & taika_pos.Text & Ele_k & taika_Clr.Text
        w_put = w_put & Ele_k & mekki_Kom.Text
        PrintLine(11, w_put)

        w_put = Ele_Id & "ﾊﾟﾈﾙ条件"
        w_put = w_put & Ele_k & Combo_Pan_Calc.Text & Ele_k & Combo_Pan_Auto.Text
        PrintLine(11, w_put)

        'パネル集計
        For i = 0 To DataGridView2.RowCount - 1
            w_put = Ele_Id & "ﾊﾟﾈﾙｿﾞｰﾝ"
            Dim flg As Boolean = False
            For j = 0 To Grid2_Col_n
                If Len(Trim(DataGridView2.Item(j, i).Value)) > 0 Then
                    flg = True
                    Exit For
                End If
            Next j
            If flg = True Then
                For j = 0 To Grid2_Col_n
                    w_put = w_put & Ele_k & DataGridView2.Item(j, i).Value
                Next j
                PrintLine(11, w_put)
            End If
        Next

        '手計算
        For i = 0 To DataGridView101.RowCount - 1
            w_put = Ele_Id & "手計算"
            Dim flg As Boolean = False
            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                    flg = True
                    Exit For
                End If
            Next j
            If flg = True Then
                For j = 0 To Grid101_Col_n
                    w_put = w_put & Ele_k & DataGridView101.Item(j, i).Value
                Next j
                PrintLine(11, w_put)
            End If
        Next

        FileClose(11)
    End Sub

    Private Sub Connection_Data()

        '全てのデータをupdateする

        Dim file_name, file_name_W As String
        Dim i, j As Integer
        Dim buff As String = ""

        file_name_W = Data_Dir & "\Temp\" & Taitol & "_" & ("Work.tmp")

        '作業用のデータ作成
        FileOpen(11, file_name_W, OpenMode.Output)

        ' Concatenates the detail files of all rows in grid order into Work.tmp; rows with a blank
        ' number or a missing or empty file contribute nothing.
        For i = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(0, i).Value)) = 0 Then Continue For
            file_name = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, i).Value)) & (".tmp")
            If Len(Dir(file_name)) > 0 Then
                If FileLen(file_name) > 0 Then
                    FileOpen(1, file_name, OpenMode.Input)
                    Dim c As Integer
                    'Work.tmpファイルへ転記
                    Do Until EOF(1)
                        buff = LineInput(1)
                        ' Blank lines are dropped while copying.
                        If Len(Trim(buff)) > 0 Then
                            PrintLine(11, buff)
                        End If
                        c += 1
                    Loop
                    FileClose(1)
                End If
            End If
        Next
        FileClose(11)

        '今迄のデーターを削除して新しいデーターを作成する
        If Len(Dir(file_name_W)) > 0 Then
            ' The combined file is replaced only when Work.tmp has content, so if no detail files
            ' exist the old combined file is kept. It is deleted first so the rename does not
            ' collide with an existing file.
            If FileLen(file_name_W) > 0 Then
                If Len(Dir(Data_path)) > 0 Then Kill(Data_path)
                Rename(file_name_W, Data_path)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads one division's detail file into the form: In_mod "Copy" reads the Top_Copy_ file and
    ''' leaves the division number cell alone, while any other non-blank mode reads the form's own
    ''' file and writes the number too.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)
        Dim file_name As String
        Dim strw() As Object
        Dim taima As Short = 40
        ReDim strw(taima)
        Dim buffer As String = ""
        Dim kbn_no As String = ""
        Dim grd_nam As String = ""
        Dim i As Short

        ' Clearing happens before the early exits, so a blank number or a missing or empty file
        ' still leaves the controls cleared.
        Call Clr_Text("0")

        If Not Len(Trim(In_no)) > 0 Then Exit Sub

        file_name = ""
        If In_mod = "Copy" Then
            file_name = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & (".tmp")
        Else
            file_name = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & (".tmp")
        End If

        If Not Len(Dir(file_name)) > 0 Then Exit Sub
        If Not FileLen(file_name) > 0 Then Exit Sub

        FileOpen(201, file_name, OpenMode.Input)

        '柱ｿﾞｰﾝ集計位置初期化
        Dim pn_n, kt_n As Integer
        ' Panel-zone and manual-calculation rows are appended in file order, and these counters
        ' index the added rows, so both grids are expected to start empty.
        pn_n = 0 : kt_n = 0

        Do Until EOF(201)
            buffer = LineInput(201)
            ReDim strw(taima)

            Line_Analysis_IO(buffer, strw, taima)
            kbn_no = strw(1)
            grd_nam = strw(2)
            Select Case kbn_no

                Case "区分番号"
                    ' With a blank In_mod the number cell is left unchanged as well, just as in
                    ' Copy mode.
                    If Len(Trim(In_mod)) > 0 Then
                        If Trim(In_mod) <> "Copy" Then
                            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = strw(0)
                        End If
                    End If
                    ' Grid columns from 1 onward are filled from field i + 2, mirroring the offset
                    ' used when writing.
                    For i = 1 To Grid1_Col_n
                        DataGridView1.Item(i, DataGrid1_Cell_Y).Value = strw(i + 2)
                    Next
                    ' This value is overwritten later if the file also contains a 柱配置 record.
                    cfu.Text = strw(3)

                Case "柱配置"
                    Combo_calc.Text = strw(2)
                    Combo_pos.Text = strw(3)

                    '前節名
                    cfu.Text = strw(4)
                    inam.Text = strw(5)
                    spnl.Text = strw(6)
                    jnam.Text = strw(7)
                    spn_siki.Text = strw(8)

                Case "柱脚"
                    bpl_nam.Text = strw(2)
                    bpl_lvl.Text = strw(3)

                Case "柱継手"
                    jnt.Text = strw(2)
                    jnt_Lvl.Text = strw(3)

                Case "柱部材長"
                    Edge_il.Text = strw(2)
                    Center_l.Text = strw(3)

                Case "柱仕口"
                    sig_i.Text = strw(2)
                    sig_j.Text = strw(3)
                    Combo_sig_i.Text = strw(4)
                    Combo_sig_j.Text = strw(5)

                Case "支点配置"
                    buz_i.Text = strw(2)
                    lvl_i.Text = strw(3)
                    Combo_yoko_i.Text = strw(4)

                    buz_j.Text = strw(5)
                    lvl_j.Text = strw(6)
                    Combo_yoko_j.Text = strw(7)

                Case "オプション"
                    sabi_kom.Text = strw(2)
                    sabi_pos.Text = strw(3)
                    taika_Kom.Text = strw(4)
                    taika_pos.Text = strw(5)
                    taika_Clr.Text = strw(6)
                    mekki_Kom.Text = strw(7)

                Case "ﾊﾟﾈﾙ条件"
                    Combo_Pan_Calc.Text = strw(2)
                    Combo_Pan_Auto.Text = strw(3)

                Case "ﾊﾟﾈﾙｿﾞｰﾝ"
                    DataGridView2.Rows.Add()

                    For i = 0 To Grid2_Col_n
                        DataGridView2.Item(i, pn_n).Value = strw(i + 2)
                    Next

                    pn_n += 1

                Case "手計算"
                    DataGridView101.Rows.Add()

                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, kt_n).Value = strw(i + 2)
                    Next

                    kt_n += 1

            End Select
        Loop

        FileClose(201)

        ' Colours and recalculation run after all records are read, so they see the fully loaded
        ' values.
        Call Text_BackColor_Set()
        '中央ﾗｲﾝの色変えの為の用意
        Call Set_Color("柱位置")
        Call Calc_Keisan()
    End Sub

End Class
