' Loads the member list from the list file into List_no and fills the choice boxes from fixed
' entries and from the rebar, concrete and formwork masters. On close, it copies the entered
' values into the shared Gmas_ variables, calls Gmas_Ele_Put, and rebuilds the list file from the
' per-member temp files in list order. It then deletes those temp files. List_no rows start with
' the member symbol in its first 10 characters, and both the duplicate check and the merge rely on
' that. Input files all use file number 1 and each read closes it before the next opens; the merge
' holds 11 for output while opening 1.
Imports Microsoft.VisualBasic.FileIO
Imports System.Math

Partial Public Class Form_Gmas_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loading happens in order: lock menus, read the list file, set development mode, fill combos,
    ''' then read the rebar master. If the rebar master reports an error, the method returns before
    ''' the concrete and formwork masters are read.
    ''' </summary>
    Private Sub Form_Ele_Gmas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'フォームの指定
        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        Call Menu_Rock_On()

        Call Menu_Rock_File(Me.Name)

        Data_path_Lst = Data_Dir & "\" & Gmas_Ele_Lst_path


        ' wrk is re-dimensioned to indexes 0 to max (11 slots) before each parse, so fields left
        ' from an earlier line do not carry over.
        Dim wrk_str As String = "" : Dim max As Short = 10
        Dim wrk(max) As Object
        'ファイルがあれば一覧をセット
        If Len(Dir$(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                FileOpen(1, Data_path_Lst, OpenMode.Input)

                Dim Bfu As String = ""
                Dim S_mod As String = "" : Dim K_mod As String = ""
                Dim jump As String = ""
                Dim C_mod As String = ""

                ' ファイルを一行ずつ読み込む
                Do Until EOF(1)
                    wrk_str = LineInput(1)

                    ' Bfu, jump and C_mod keep their last values across lines, so each 断面 line
                    ' pairs with the most recent symbol and type lines before it.
                    If InStr(1, wrk_str, "部材符号") <> 0 Then
                        ReDim wrk(max)
                        Call Line_Analysis_IO(wrk_str, wrk, max)
                        Bfu = wrk(2)
                        jump = wrk(3)
                    End If

                    If InStr(1, wrk_str, "形式") <> 0 Then
                        ReDim wrk(max)
                        Call Line_Analysis_IO(wrk_str, wrk, max)
                        C_mod = wrk(2)
                    End If

                    ' Field 2 of a 断面 line goes to d0 (shown after H) and field 3 goes to b0
                    ' (shown after W), because List_no_Up takes b0 before d0. A record without a
                    ' 断面 line adds no row, and jump is passed as the trailing c_m text.
                    If InStr(1, wrk_str, "断面") <> 0 Then
                        ReDim wrk(max)
                        Call Line_Analysis_IO(wrk_str, wrk, max)
                        K_mod = wrk(2)
                        S_mod = wrk(3)
                        Call List_no_Up(Bfu, C_mod, S_mod, K_mod, jump, "New")
                    End If
                Loop
                FileClose(1)
            End If
        End If
        '開発モードを設定
        Call Gmas_Ele_Development(Data_path_Lst)

        ' Each combo starts with an empty item so a choice can be cleared back to blank.
        Combo_Kis.Items.Add("")
        Combo_Kis.Items.Add("一般梁") : Combo_Kis.Items.Add("基礎梁")
        Combo_pos.Items.Add("")
        Combo_pos.Items.Add("上端") : Combo_pos.Items.Add("下端") : Combo_pos.Items.Add("側面")
        Combo_stp_typ.Items.Add("")
        Combo_stp_typ.Items.Add("∩型") : Combo_stp_typ.Items.Add("LL型") : Combo_stp_typ.Items.Add("L型")

        '鉄筋材料を取得
        Dim errmsg As String = ""
        Call Get_Barzai_master(errmsg)
        If Len(errmsg) > 0 Then
            ans = MessageBox.Show(errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Combo_hok_z.Items.Add("")
        Combo_stp_z.Items.Add("")
        Combo_har_z.Items.Add("")
        Combo_hab_z.Items.Add("")
        '材料マスターの鉄筋があればコンボボックスに追加
        For i As Integer = 0 To mas_Barzai_n
            If Len(Trim(mas_Barzai_nam(i))) > 0 Then
                Combo_hok_z.Items.Add(mas_Barzai_nam(i))
                Combo_stp_z.Items.Add(mas_Barzai_nam(i))
                Combo_har_z.Items.Add(mas_Barzai_nam(i))
                Combo_hab_z.Items.Add(mas_Barzai_nam(i))
            End If
        Next

        Dim lst_nam() As String
        ReDim lst_nam(1)
        lst_nam(0) = ""
        lst_nam(1) = "増打厚を加算"
        For i As Integer = 0 To 1
            Combo_hok_teT_i.Items.Add(lst_nam(i))
            Combo_hok_teT_j.Items.Add(lst_nam(i))
        Next
        ReDim lst_nam(3)
        lst_nam(0) = ""
        lst_nam(1) = "圧接継手"
        lst_nam(2) = "機械継手"
        lst_nam(3) = "重ね継手"
        For i As Integer = 0 To 3
            Combo_hok_j.Items.Add(lst_nam(i))
            Combo_har_j.Items.Add(lst_nam(i))
        Next

        'マスタ
        Dim Master_path As String = ""
        ' The list is read in two passes: count the non-blank lines, turn the count into an upper
        ' bound, re-dimension, rewind with Seek(1, 1), then store. For example, 3 non-blank lines
        ' give mas_con_n = 2 and slots 0 to 2. A missing, empty or all-blank file leaves mas_con_n
        ' = 0 and one empty slot.
        mas_con_n = 0
        ReDim mas_con_nam(mas_con_n)
        Master_path = Data_Dir & "\mas_Concrete.dat"    'マスターファイルのパス
        If Len(Dir$(Master_path)) > 0 Then      'ファイルがあれば
            If FileLen(Master_path) > 0 Then     'ファイルサイズが０ではない場合
                FileOpen(1, Master_path, OpenMode.Input)
                Do Until EOF(1)
                    wrk_str = LineInput(1)
                    If Len(Trim(wrk_str)) > 0 Then
                        mas_con_n += 1
                    End If
                Loop
                If mas_con_n > 0 Then
                    mas_con_n -= 1
                End If
                ReDim mas_con_nam(mas_con_n)
                Dim cnt As Integer = 0
                Seek(1, 1)
                Do Until EOF(1)
                    wrk_str = LineInput(1)
                    If Len(Trim(wrk_str)) > 0 Then
                        mas_con_nam(cnt) = wrk_str
                        cnt += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        '型枠のマスタを取得
        mas_wak_n = 0
        ReDim mas_wak_nam(mas_wak_n)
        Master_path = Data_Dir & "\mas_Katawaku.dat"    'マスターファイルのパス
        If Len(Dir$(Master_path)) > 0 Then      'ファイルがあれば
            If FileLen(Master_path) > 0 Then     'ファイルサイズが０ではない場合
                FileOpen(1, Master_path, OpenMode.Input)
                Do Until EOF(1)
                    wrk_str = LineInput(1)
                    If Len(Trim(wrk_str)) > 0 Then
                        mas_wak_n += 1
                    End If
                Loop
                If mas_wak_n > 0 Then
                    mas_wak_n -= 1
                End If
                ReDim mas_wak_nam(mas_wak_n)
                Dim cnt As Integer = 0
                Seek(1, 1)
                Do Until EOF(1)
                    wrk_str = LineInput(1)
                    If Len(Trim(wrk_str)) > 0 Then
                        mas_wak_nam(cnt) = wrk_str
                        cnt += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Put_data must run before the temp files are deleted because its merge reads them. Kill with
    ''' the wildcard then removes every Gmas_Ele_ temp file, including the work file if it is still
    ''' there.
    ''' </summary>
    Private Sub Form_Ele_Gma_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '入力データを格納
        Dim action As Object = 0
        Call Put_data(action)

        'テンポラリファイルを削除
        Dim data_file As String
        data_file = Data_Dir & "\Temp\Gmas_Ele_*.tmp"
        If Len(Dir$(data_file)) > 0 Then
            Kill(data_file)
        End If

        ' This releases the menu lock taken in Load.
        Call Menu_Rock_Off()

    End Sub

    '連結データ
    Private Sub Connection_Data()

        ' Output mode starts the work file empty on each merge. The members appear in the order of
        ' the List_no rows, and blank lines from the temp files are dropped.
        Dim wrk_str As String = ""
        '作業ファイル
        Dim WorkFile As String = Data_Dir & "\Temp\Gmas_Ele_Work.tmp"
        FileOpen(11, WorkFile, OpenMode.Output)

        Dim i As Integer
        Dim cnt As Integer

        'リスト「部材符号」リストをつなぐ
        '-----------------------------------------------------------------
        For i = 0 To List_no.Items.Count - 1
            '部材符号で
            Dim f_name As String = ""
            ' The first 10 characters of a row are the symbol written by List_no_Up. Rows with a
            ' blank symbol contribute nothing.
            Dim bfu As String = Strings.Left(List_no.Items(i), 10)

            If Len(Trim(bfu)) > 0 Then
                'ファイル名を設定
                f_name = Data_Dir & "\Temp\Gmas_Ele_" & Set_Ident_Code(bfu) & ".tmp"
                If Len(Dir$(f_name)) > 0 Then      'テンポラリファイルがあれば
                    If FileLen(f_name) > 0 Then    'ファイルサイズが０ではない場合
                        FileOpen(1, f_name, OpenMode.Input)
                        Do Until EOF(1)
                            wrk_str = LineInput(1)
                            If Len(Trim(wrk_str)) > 0 Then
                                PrintLine(11, wrk_str)
                            End If
                            cnt += 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next
        FileClose(11)

        ' The list file is replaced when the merged work file has content or the list is empty. If
        ' the list has members but every member file is missing or empty, the existing list file
        ' stays as it was.
        If Len(Dir$(WorkFile)) > 0 Then      'テンポラリファイルがあれば
            If FileLen(WorkFile) > 0 Or List_no.Items.Count = 0 Then    'ファイルサイズが０ではない場合
                '作業ファイルをリストデータに変える
                If Len(Dir$(Data_path_Lst)) > 0 Then
                    ' The old list file is removed first so Rename has a free target path.
                    Kill(Data_path_Lst)
                End If
                Rename(WorkFile, Data_path_Lst)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 部材一覧リストに部材符号を追加
    ''' </summary>
    ''' <param name="fu">部材符号</param>
    ''' <param name="In_mod">モード|"new":新規, ""既存</param>
    ''' <remarks></remarks>
    Private Sub List_no_Up(ByVal fu As String, ByVal ps As String, ByVal b0 As String, ByVal d0 As String, ByVal c_m As String, ByVal In_mod As String)

        ' A blank symbol is ignored and nothing is added, replaced or cleared.
        If Len(Trim(fu)) <= 0 Then Exit Sub

        Dim ii As Integer
        ' The symbol goes through FixStr with width 10, matching the 10-character prefix that the
        ' duplicate check and Connection_Data read back. The type, width and height use width 4.
        Dim app_str As String = FixStr(fu, 10)
        Dim bb0 As String = FixStr(b0, 4)
        Dim dd0 As String = FixStr(d0, 4)
        Dim ps_str As String = FixStr(ps, 4)
        ' An empty type is replaced by two full-width spaces so the columns after it stay aligned.
        If Len(Trim(ps)) <= 0 Then ps_str = "　　" '4char

        For ii = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(ii))) > 0 Then
                Dim znam As String = ""
                ' Only the leading 10 characters are compared, after trimming, so rows differing
                ' only in width, height or trailing text still count as the same member.
                If Len(Trim(List_no.Items(ii))) > 10 Then
                    znam = Mid(List_no.Items(ii), 1, 10)
                Else
                    znam = List_no.Items(ii)
                End If
                ' A row whose symbol matches fu is rewritten in place and selected, and no new
                ' row is added.
                If Trim(znam) = Trim(fu) Then 'リストに既に同じ名が存在する場合

                    ' When both width and height are blank, the W and H labels are replaced by
                    ' spaces. For example, fu "G1" with type "RC", b0 "300" and d0 "600" gives the
                    ' symbol, the type, " W" and 300, " H" and 600, a space and c_m.
                    If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                        '幅、高さが空の場合
                        List_no.Items(ii) = app_str & ps_str & "  " & bb0 & "  " & dd0 & " " & c_m
                    Else
                        List_no.Items(ii) = app_str & ps_str & " W" & bb0 & " H" & dd0 & " " & c_m
                    End If
                    List_no.SelectedIndex = ii
                    Exit Sub

                End If
            End If
        Next

        'クリアテキストボックス
        Dim action As Object = 0
        ' This is reached only for a symbol not yet in the list. Flag 0 clears every entry field
        ' but keeps the symbol box, so the new member starts with empty data.
        Call Clr_Text(action)

        ' "New" adds the row without selecting it, as the load does for each record. Any other
        ' mode also selects the added row.
        If In_mod = "New" Then
            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                List_no.Items.Add(app_str & ps_str & "  " & bb0 & "  " & dd0 & " " & c_m)
            Else
                List_no.Items.Add(app_str & ps_str & " W" & bb0 & " H" & dd0 & " " & c_m)
            End If
        Else
            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                List_no.SelectedIndex = List_no.Items.Add(app_str & ps_str & "  " & bb0 & "  " & dd0 & " " & c_m)
            Else
                List_no.SelectedIndex = List_no.Items.Add(app_str & ps_str & " W" & bb0 & " H" & dd0 & " " & c_m)
            End If
        End If

    End Sub

    '入力データを格納
    Private Sub Put_data(ByRef action As Object)

        ' Each control's trimmed text goes into its shared Gmas_ variable. Gmas_Ele_Put is called
        ' afterwards with the symbol, and then the list file is rebuilt.
        Gmas_Bfu = Trim(bfu.Text)
        Gmas_Com = Trim(com.Text)
        Gmas_Kis = Trim(Combo_Kis.Text)
        Gmas_pos = Trim(Combo_pos.Text)
        Gmas_Www = Trim(Www.Text)
        Gmas_Ddd = Trim(Ddd.Text)
        Gmas_Lll = Trim(Lll.Text)
        Gmas_Slb = Trim(Slb.Text)
        Gmas_Cig_Stc = Trim(stc.Text)
        Gmas_Cig_Sai = Trim(sai.Text)
        Gmas_Cig_Dew = Trim(dew.Text)
        Gmas_Hok_k = Trim(hok_k.Text)
        Gmas_Hok_z = Trim(Combo_hok_z.Text)
        Gmas_Hok_p = Trim(hok_p.Text)
        Gmas_Hok_n = Trim(hok_n.Text)
        Gmas_Hok_jnt = Trim(Combo_hok_j.Text)
        Gmas_Hok_jnl = Trim(hok_jnl.Text)
        Gmas_Hok_teL_i = Trim(hok_teL_i.Text)
        Gmas_Hok_teT_i = Trim(Combo_hok_teT_i.Text)
        Gmas_Hok_teL_j = Trim(hok_teL_j.Text)
        Gmas_Hok_teT_j = Trim(Combo_hok_teT_j.Text)
        Gmas_Stp_typ = Trim(Combo_stp_typ.Text)
        Gmas_Stp_k = Trim(stp_k.Text)
        Gmas_Stp_z = Trim(Combo_stp_z.Text)
        Gmas_Stp_p = Trim(stp_p.Text)
        Gmas_Stp_k = Trim(stp_k.Text)
        Gmas_Stp_z = Trim(Combo_stp_z.Text)
        Gmas_Stp_tei_boz = Trim(stp_tei_boz.Text)
        Gmas_Stp_tei_slb = Trim(stp_tei_slb.Text)
        Gmas_Har_k = Trim(har_k.Text)
        Gmas_Har_z = Trim(Combo_har_z.Text)
        Gmas_Har_p = Trim(har_p.Text)
        Gmas_Har_n = Trim(har_n.Text)
        Gmas_Har_jnt = Trim(Combo_har_j.Text)
        Gmas_Har_jnl = Trim(har_jnl.Text)
        Gmas_Har_teL = Trim(har_teL.Text)
        Gmas_Hab_k = Trim(hab_k.Text)
        Gmas_Hab_z = Trim(Combo_hab_z.Text)
        Gmas_Hab_p = Trim(hab_p.Text)
        Gmas_Hab_n = Trim(hab_n.Text)
        Gmas_Zcon = Trim(Zcon.Text)
        Gmas_Zwak = Trim(Zwak.Text)

        Call Gmas_Ele_Put(Gmas_Bfu)

        '連結データ
        Call Connection_Data()

    End Sub

    'テキストクリア
    Private Sub Clr_Text(ByRef Flg As Object)

        '符号ボックスクリア
        If Flg = 1 Then
            bfu.Text = ""
        End If
        Copy_fu.Text = ""

        com.Text = "" : Combo_pos.Text = "" : Combo_Kis.Text = ""
        Www.Text = "" : Ddd.Text = "" : Lll.Text = "" : Slb.Text = ""

        stc.Text = "" : sai.Text = "" : dew.Text = "" : Zcon.Text = "" : Zwak.Text = ""
        hok_k.Text = "" : Combo_hok_z.Text = "" : hok_p.Text = "" : hok_n.Text = ""
        Combo_hok_j.Text = "" : hok_jnl.Text = ""
        hok_teL_i.Text = "" : Combo_hok_teT_i.Text = ""
        hok_teL_j.Text = "" : Combo_hok_teT_j.Text = ""
        Combo_stp_typ.Text = ""
        stp_k.Text = "" : Combo_stp_z.Text = "" : stp_p.Text = ""
        stp_k.Text = "" : Combo_stp_z.Text = "" : stp_tei_boz.Text = "" : stp_tei_slb.Text = ""
        har_k.Text = "" : Combo_har_z.Text = "" : har_p.Text = "" : har_n.Text = ""
        Combo_har_j.Text = "" : har_jnl.Text = "" : har_teL.Text = ""
        hab_k.Text = "" : Combo_hab_z.Text = "" : hab_p.Text = "" : hab_n.Text = ""

    End Sub

End Class
