' Handles loading and closing of the foundation element form. On load it reads the foundation list
' file into List_no. It then expands the foundation and column element data, collects column codes
' with their section sizes and pile codes with their pile shapes, fills the combo boxes with fixed
' choices and master file names, and loads the bar master. On close it copies every control into
' the Fnd_ globals, passes the code to Fnd_Ele_Put, and rebuilds the list file from the per-code
' temp files in List_no order before deleting those temp files. List_no rows keep the element code
' in their first 10 characters, and List_no_Up and Connection_Data both depend on that layout.
' File number 1 is reused by each block in turn, so each block closes it before the next one opens
' it.
Partial Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

    Private Sub Form_Fnd_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' The caption joins Taitol, Data_Dir and Data_Nam, so whichever data folder is open shows
        ' in the title bar.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        Call Menu_Rock_On()

        'メニューのロック
        Call Menu_Rock_File(Me.Name)

        ' Data_path_Lst is a shared field that Connection_Data later replaces on close, so Load
        ' must set it before the form can be closed.
        Data_path_Lst = Data_Dir & "\" & Fnd_Ele_Lst_path

        'lst入力
        Dim Max_ln As Short = 10
        Dim mas_Line(Max_ln) As Object
        Dim Line_Data As String = ""

        ' Code and type lines only store values in these variables, and a shape line then uses
        ' them. For each element the file must therefore give the code line, then the type line,
        ' then the shape line.
        Dim Last_Bfu As String = ""
        Dim Last_ktype As String = ""
        Dim Last_ftyp As String = ""   '基礎タイプ
        Dim Last_lx As String = ""
        Dim Last_ly As String = ""
        Dim Last_hk As String = ""

        '基礎符号取り込み
        'lst入力
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then

                FileOpen(1, Data_path_Lst, OpenMode.Input)

                While Not EOF(1)

                    Line_Data = LineInput(1)

                    ' The three keyword tests are independent Ifs, so a line holding two keywords
                    ' is parsed once for each.
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        ' ReDim clears mas_Line before each parse, so a short line cannot pick up
                        ' fields left over from a longer one.
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        Last_Bfu = mas_Line(0)
                    End If

                    If InStr(1, Line_Data, "タイプ") <> 0 Then
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        Last_ktype = mas_Line(3)
                    End If

                    If InStr(1, Line_Data, "基礎形状") <> 0 Then
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        ' Fields 2, 3, 4 and 8 of the shape line become lx, ly, dd and df. The
                        ' "New" mode appends rows without selecting them, and an existing code is
                        ' replaced instead of duplicated.
                        Call List_no_Up(Last_Bfu, Last_ktype, mas_Line(2), mas_Line(3), mas_Line(4), mas_Line(8), "New")
                    End If

                End While

                FileClose(1)
            End If
        End If

        '基礎要素の展開
        Call Fnd_Ele_Development(Data_path_Lst)

        '柱要素
        Call Get_Rc_Condition()
        '柱要素の展開
        Dim Data_path_Lst_Col As String
        Data_path_Lst_Col = Data_Dir & "\" & Col_Ele_Lst_path
        Call Col_Ele_Development(Data_path_Lst_Col)


        '柱の符号取り込み()
        Col_n = 0
        ReDim Col_fu(Col_n)
        ReDim Col_dx(Col_n)
        ReDim Col_dy(Col_n)

        If Len(Dir(Data_path_Lst_Col)) > 0 Then
            If FileLen(Data_path_Lst_Col) > 0 Then
                FileOpen(1, Data_path_Lst_Col, OpenMode.Input)
                While Not EOF(1)
                    Line_Data = LineInput(1)
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        Col_n = Col_n + 1
                    End If
                End While

                ReDim Col_fu(Col_n)
                ReDim Col_dx(Col_n)
                ReDim Col_dy(Col_n)

                Dim i1 As Integer = 0
                ' Seek to position 1 rewinds the still-open file for the second pass without
                ' reopening it.
                Seek(1, 1)
                While Not EOF(1)
                    Line_Data = LineInput(1)
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        Last_Bfu = Mid(Line_Data, 1, InStr(1, Line_Data, Ele_k) - 1)
                        ' Col_Ele_Get fills the globals Col_Bfu, Col_Rc_Bb and Col_Rc_Dd, which
                        ' are read on the next lines before the following code line overwrites
                        ' them.
                        Call Col_Ele_Get(mas_Line(0), mas_Line(2), mas_Line(3))
                        Col_fu(i1) = Col_Bfu
                        Col_dx(i1) = Col_Rc_Bb(0)   '禊の無い主柱断面優先
                        Col_dy(i1) = Col_Rc_Dd(0)   '禊の無い主柱断面優先
                        i1 = i1 + 1 '接合符号追加番目
                    End If
                End While
                FileClose(1)
            End If
        End If

        '杭がら取り込み()
        Dim Data_path_Lst_Kui As String
        Data_path_Lst_Kui = Data_Dir & "\" & Kui_Ele_Lst_path

        ' The pile arrays follow the same count-then-fill pattern as the column arrays, including
        ' the spare last slot.
        Kui_n = 0
        ReDim Kui_fu(Kui_n)
        ReDim Kui_kk(Kui_n)

        If Len(Dir(Data_path_Lst_Kui)) > 0 Then
            If FileLen(Data_path_Lst_Kui) > 0 Then

                FileOpen(1, Data_path_Lst_Kui, OpenMode.Input)

                While Not EOF(1)
                    Line_Data = LineInput(1)
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        Kui_n = Kui_n + 1
                    End If
                End While

                ReDim Kui_fu(Kui_n)
                ReDim Kui_kk(Kui_n)

                Seek(1, 1)
                Dim i1 As Short = 0
                While Not EOF(1)
                    Line_Data = LineInput(1)
                    ' A code line stores the code at i1, but i1 advances only on a shape line, so
                    ' codes and shapes pair by position. For a code line "P1" followed by a "P1"
                    ' shape line, Kui_kk(0) gets field 2 and i1 becomes 1.
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        Kui_fu(i1) = mas_Line(0)
                    End If
                    If InStr(1, Line_Data, "杭形状") <> 0 Then
                        ReDim mas_Line(Max_ln)
                        Call Line_Analysis_IO(Line_Data, mas_Line, Max_ln)
                        ' The shape is kept only when its own first field matches the stored code,
                        ' so a mismatched shape line leaves Kui_kk empty at that slot while still
                        ' advancing i1.
                        If Kui_fu(i1) = mas_Line(0) Then
                            Kui_kk(i1) = mas_Line(2)
                        End If
                        i1 = i1 + 1 '杭追加番目
                    End If

                End While
                FileClose(1)
            End If
        End If

        ' Each combo gets its fixed choice list here. Combos that start with an empty item allow
        ' the field to be left blank.
        Combo_Ktyp.Items.Add("杭基礎")
        Combo_Ktyp.Items.Add("直接基礎")

        Combo_dammy.Items.Add("")
        Combo_dammy.Items.Add("数量拾う")
        Combo_dammy.Items.Add("数量拾わない")

        Combo_Ftyp.Items.Add("四角")
        Combo_Ftyp.Items.Add("四角直列")
        Combo_Ftyp.Items.Add("四角並列")
        Combo_Ftyp.Items.Add("四角ﾁﾄﾞﾘ")
        Combo_Ftyp.Items.Add("三角")
        Combo_Ftyp.Items.Add("直角")
        Combo_Ftyp.Items.Add("六角")

        Combo_Bhou.Items.Add("X")
        Combo_Bhou.Items.Add("Y")

        Combo_Ctyp.Items.Add("")
        Combo_Ctyp.Items.Add("ＲＣ一般")
        Combo_Ctyp.Items.Add("鉄骨造柱型")

        Combo_Cig.Items.Add("")
        Combo_Cig.Items.Add("一般地業")
        Combo_Cig.Items.Add("ﾗｯﾌﾟﾙ地業")

        Combo_rap.Items.Add("")
        Combo_rap.Items.Add("型枠有り")
        Combo_rap.Items.Add("型枠無し(ｺﾝｸﾘ+100)")

        '地業DBファイル
        Dim mas_file_nem As String = ""
        ' Each master file is counted on non-blank lines and the count is reduced by one to an
        ' upper bound. For example, 4 non-blank lines give mas_cig_n = 3 and an array 0..3 that is
        ' filled exactly. With no file, or only blank lines, the array keeps a single empty slot
        ' 0.
        mas_cig_n = 0
        ReDim mas_cig_nam(mas_cig_n)
        mas_file_nem = Data_Dir & "\mas_Chigyou.dat"
        'lst入力
        If Len(Dir(mas_file_nem)) > 0 Then
            If FileLen(mas_file_nem) > 0 Then

                FileOpen(1, mas_file_nem, OpenMode.Input)

                While Not EOF(1)

                    Line_Data = LineInput(1)
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_cig_n = mas_cig_n + 1
                    End If

                End While

                If mas_cig_n > 0 Then
                    mas_cig_n = mas_cig_n - 1
                End If

                ReDim mas_cig_nam(mas_cig_n)
                Dim i1 As Integer = 0

                Seek(1, 1)
                While Not EOF(1)

                    Line_Data = LineInput(1)
                    ' Blank lines are skipped in both passes, so the fill index never passes the
                    ' bound set by the count.
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_cig_nam(i1) = Line_Data
                        i1 = i1 + 1
                    End If

                End While

                FileClose(1)
            End If
        End If

        'コンクリートDBファイル
        mas_con_n = 0
        ReDim mas_con_nam(mas_con_n)
        mas_file_nem = Data_Dir & "\mas_Concrete.dat"
        'lst入力
        If Len(Dir(mas_file_nem)) > 0 Then
            If FileLen(mas_file_nem) > 0 Then

                FileOpen(1, mas_file_nem, OpenMode.Input)

                While Not EOF(1)

                    Line_Data = LineInput(1)
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_con_n = mas_con_n + 1
                    End If

                End While

                If mas_con_n > 0 Then
                    mas_con_n = mas_con_n - 1
                End If

                ReDim mas_con_nam(mas_con_n)
                Dim i1 As Integer = 0

                Seek(1, 1)
                While Not EOF(1)

                    Line_Data = LineInput(1)
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_con_nam(i1) = Line_Data
                        i1 = i1 + 1
                    End If

                End While

                FileClose(1)
            End If
        End If

        '形枠サイズDBファイル
        mas_wak_n = 0
        ReDim mas_wak_nam(mas_wak_n)
        mas_file_nem = Data_Dir & "\mas_Katawaku.dat"
        'lst入力
        If Len(Dir(mas_file_nem)) > 0 Then
            If FileLen(mas_file_nem) > 0 Then

                FileOpen(1, mas_file_nem, OpenMode.Input)

                While Not EOF(1)

                    Line_Data = LineInput(1)
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_wak_n = mas_wak_n + 1
                    End If

                End While

                If mas_wak_n > 0 Then
                    mas_wak_n = mas_wak_n - 1
                End If

                ReDim mas_wak_nam(mas_wak_n)
                Dim i1 As Integer = 0

                Seek(1, 1)
                While Not EOF(1)

                    Line_Data = LineInput(1)
                    If Len(Trim(Line_Data)) > 0 Then
                        mas_wak_nam(i1) = Line_Data
                        i1 = i1 + 1
                    End If

                End While

                FileClose(1)
            End If
        End If

        Dim Err_Messe As String = ""
        ' Get_Barzai_master reports problems through Err_Messe. When that text is not empty, the
        ' message is shown and the bar combos and Get_rc_vol_Z are skipped.
        Call Get_Barzai_master(Err_Messe)
        If Len(Err_Messe) > 0 Then

            ans = MessageBox.Show(Err_Messe, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Dim i1 As Integer

            ' All five bar combos get the same list: a leading blank item, then only the non-blank
            ' master names.
            Combo_bzx.Items.Add("")
            Combo_bzy.Items.Add("")
            Combo_hzx.Items.Add("")
            Combo_hzy.Items.Add("")
            Combo_hzz.Items.Add("")
            For i1 = 0 To mas_Barzai_n
                If Len(Trim(mas_Barzai_nam(i1))) > 0 Then
                    Combo_bzx.Items.Add(mas_Barzai_nam(i1))
                    Combo_bzy.Items.Add(mas_Barzai_nam(i1))
                    Combo_hzx.Items.Add(mas_Barzai_nam(i1))
                    Combo_hzy.Items.Add(mas_Barzai_nam(i1))
                    Combo_hzz.Items.Add(mas_Barzai_nam(i1))
                End If
            Next i1
            Call Get_rc_vol_Z()
        End If

    End Sub

    ''' <summary>
    ''' Put_data must run before the deletions below, because Connection_Data reads the
    ''' Fnd_Ele_*.tmp files to rebuild the list file.
    ''' </summary>
    Private Sub Form_Ele_Fnd_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim Temp As String
        Dim del_w As Object = 0

        Call Put_data(del_w)

        'temp Fileの削除
        Temp = Data_Dir & "\Temp\Fnd_Ele_*.tmp"
        ' Dir with a wildcard is non-empty when at least one file matches, and Kill with the same
        ' pattern deletes all matches.
        If Len(Dir(Temp)) > 0 Then
            Kill(Temp)
        End If
        'temp Fileの削除
        Temp = Data_Dir & "\Temp\Col_Ele_*.tmp"
        If Len(Dir(Temp)) > 0 Then
            Kill(Temp)
        End If

        Call Menu_Rock_Off()

    End Sub

    ''' <summary>
    ''' Rebuilds the foundation list file in List_no order. For each row, the first 10 characters
    ''' give the code, Set_Ident_Code turns it into a temp file name, and that file's non-blank
    ''' lines are appended to the work file. File 11 is used because file 1 is open for reading at
    ''' the same time. A row with a missing or empty temp file adds nothing.
    ''' </summary>
    Private Sub Connection_Data()

        Dim File_Name As String
        Dim fu As String
        Dim Work_File_Name As String
        Dim Line_Data As String = ""
        Dim No_n As Integer
        '作業File名
        Work_File_Name = Data_Dir & "\Temp\Fnd_Ele_Work.tmp"
        FileOpen(11, Work_File_Name, OpenMode.Output)

        Dim i1 As Integer
        For i1 = 0 To List_no.Items.Count - 1
            ' Taking the left 10 characters relies on the fixed-width row layout built in
            ' List_no_Up.
            fu = Microsoft.VisualBasic.Left(List_no.Items(i1), 10)
            If Len(Trim(fu)) > 0 Then
                File_Name = Data_Dir & "\Temp\Fnd_Ele_" & Set_Ident_Code(fu) & ".tmp"
                'lst入力
                If Len(Dir(File_Name)) > 0 Then
                    If FileLen(File_Name) > 0 Then

                        If Len(Dir(File_Name)) > 0 Then
                            If FileLen(File_Name) > 0 Then

                                FileOpen(1, File_Name, OpenMode.Input)

                                While Not EOF(1)
                                    Line_Data = LineInput(1)
                                    If Len(Trim(Line_Data)) > 0 Then
                                        PrintLine(11, Line_Data)    '=>
                                    End If
                                    No_n = No_n + 1
                                End While

                                FileClose(1)
                            End If
                        End If

                    End If
                End If
            End If
        Next
        FileClose(11)

        ' The old list file is replaced when the work file has content or the list is empty.
        ' Kill comes before Rename because Rename fails if the target already exists.
        If Len(Dir(Work_File_Name)) > 0 Then
            If FileLen(Work_File_Name) > 0 Or List_no.Items.Count = 0 Then
                If Len(Dir(Data_path_Lst)) > 0 Then
                    Kill(Data_path_Lst)
                End If
                Rename(Work_File_Name, Data_path_Lst)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds or replaces one List_no row. A blank code is ignored. A row is the FixStr results at
    ''' widths 10, 4, 4, 4, 4 and 6 for code, type, lx, ly, dd and df, joined as code, type, a
    ''' space, lx, "x", ly, "_", dd, "_", df.
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef typ As String, ByRef lx As String, ByRef ly As String, ByRef dd As String, ByRef df As String, ByRef In_mod As String)


        If Len(Trim(fu)) <= 0 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim fu1 As String = FixStr(fu, 10)
        Dim typ1 As String = FixStr(typ, 4)
        Dim lx1 As String = FixStr(lx, 4)
        Dim ly1 As String = FixStr(ly, 4)
        Dim dd1 As String = FixStr(dd, 4)
        Dim df1 As String = FixStr(df, 6)

        ' An existing item is replaced in place when its first 10 characters, trimmed, equal the
        ' passed code fu. Otherwise a new item is added.
        For i = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(i))) > 0 Then
                Dim m1 As String = ""

                ' Rows whose trimmed text is 10 characters or fewer are compared as a whole, so a
                ' row holding only a code still matches.
                If Len(Trim(List_no.Items(i))) > 10 Then
                    m1 = Mid(List_no.Items(i), 1, 10)
                Else
                    m1 = List_no.Items(i)
                End If

                ' The comparison trims both sides, so "F1" matches a row starting with "F1"
                ' followed by padding.
                If Trim(m1) = Trim(fu) Then

                    '差し替え
                    List_no.Items(i) = fu1 & typ1 & " " & lx1 & "x" & ly1 & "_" & dd1 & "_" & df1

                    ' On replacement the matching row is selected, and the procedure exits before
                    ' Clr_Text, so the form's fields are not cleared.
                    List_no.SelectedIndex = i
                    Exit Sub

                End If
            End If
        Next
        ' When no row matches, the text fields are cleared before the new row is added.
        Dim del_w As Object = 0
        Call Clr_Text(del_w)
        If In_mod = "New" Then
            List_no.Items.Add(fu1 & typ1 & " " & lx1 & "x" & ly1 & "_" & dd1 & "_" & df1)
        Else
            ' Any mode other than "New" selects the newly added row, using the index returned by
            ' Items.Add.
            List_no.SelectedIndex = List_no.Items.Add(fu1 & typ1 & " " & lx1 & "x" & ly1 & "_" & dd1 & "_" & df1)
        End If

    End Sub
    Private Sub Put_data(ByRef action As Object)

        ' Fnd_Ele_Clr runs first so that no value from a previously saved element is carried into
        ' this one.
        Call Fnd_Ele_Clr()

        ' Only the code is trimmed. The other values are copied exactly as entered, including
        ' spaces.
        Fnd_Bfu = Trim(Me.bfu.Text)
        Fnd_Sfu = Me.sfu.Text

        '符号
        Fnd_Ktyp = Combo_Ktyp.Text  '基礎タイプ
        Fnd_dammy = Combo_dammy.Text
        Fnd_Bhou = Combo_Bhou.Text

        Fnd_k_n = k_n.Text
        Fnd_knam = Knam.Text

        '杭基礎
        Fnd_kku = kku.Text
        Fnd_kcv = kcv.Text

        '直接基礎
        Fnd_Ftyp = Combo_Ftyp.Text
        Fnd_kpx = kpx.Text
        Fnd_kpy = kpy.Text
        Fnd_kel = kel.Text
        Fnd_ker = ker.Text
        Fnd_ked = ked.Text
        Fnd_keu = keu.Text
        Fnd_flx = flx.Text
        Fnd_fly = fly.Text
        Fnd_fdk = fdk.Text
        Fnd_fds = fds.Text
        Fnd_fdb = fdb.Text
        Fnd_gll = gll.Text
        Fnd_fdf = fdf.Text

        Fnd_bkx = bkx.Text
        Fnd_bnx = bnx.Text
        Fnd_bpx = bpx.Text
        Fnd_bzx = Combo_bzx.Text

        Fnd_bky = bky.Text
        Fnd_bny = bny.Text
        Fnd_bpy = bpy.Text
        Fnd_bzy = Combo_bzy.Text

        Fnd_hkx = hkx.Text
        Fnd_hnx = hnx.Text
        Fnd_hpx = hpx.Text
        Fnd_hzx = Combo_hzx.Text

        Fnd_hky = hky.Text
        Fnd_hny = hny.Text
        Fnd_hpy = hpy.Text
        Fnd_hzy = Combo_hzy.Text

        Fnd_hkz = hkz.Text
        Fnd_hnz = hnz.Text
        Fnd_hpz = hpz.Text
        Fnd_hzz = Combo_hzz.Text


        Fnd_btl = btl.Text
        Fnd_btr = btr.Text
        Fnd_btd = btd.Text
        Fnd_btu = btu.Text

        Fnd_Cnam = Cnam.Text
        Fnd_cdx = cdx.Text
        Fnd_cdy = cdy.Text
        Fnd_cex = cex.Text
        Fnd_cey = cey.Text
        Fnd_c_h = c_h.Text

        Fnd_Ctyp = Combo_Ctyp.Text
        Fnd_Thop = thop.Text

        Fnd_Cig = Combo_Cig.Text
        Fnd_stc = stc.Text
        Fnd_sai = sai.Text
        Fnd_dew = dew.Text
        Fnd_kai = kai.Text

        Fnd_Wrap = Combo_rap.Text
        Fnd_Fcon = Fcon.Text
        Fnd_Fwak = Fwak.Text
        Fnd_Ccon = Ccon.Text
        Fnd_Cwak = Cwak.Text
        Fnd_Rcon = Rcon.Text
        Fnd_Rwak = Rwak.Text

        ' Fnd_Ele_Put receives the trimmed code after all the globals are set, and Connection_Data
        ' then merges the temp files into the list file.
        Call Fnd_Ele_Put(Fnd_Bfu)

        Call Connection_Data()



    End Sub

End Class
