' Sets up the operation-execution form when it loads. It applies the saved page-break, numbering
' and date-print settings from Kai_Page.dat. It builds the input and error file paths for the RC
' and S member groups and collects every non-blank line of the existing error files into List_err.
' It then fills the combo boxes, list boxes and grids from master data. The work depends on
' module-level state filled by the Get_/Set_ calls, so their order matters. A message from
' Get_Barzai_master stops everything after the combo setup, and a message from Set_SKutai_master
' stops everything after the line-count reads.
Imports Es_Pro_2017.Module_Calc_Output_Add
Imports Es_Pro_2017.Module_Calc_S_Ichiren

Partial Public Class Form_Operation_execution
    Inherits Form

    ''' <summary>
    ''' Runs once on form load. Each file read in it uses file number 1 and closes it before the
    ''' next read opens it again.
    ''' </summary>
    Private Sub Form_Operation_execution_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' The title uses Data_Nam as it stands now. Reading Buk_Gaiyou.dat further down can change
        ' Data_Nam, but the caption is not rebuilt after that.
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        If screen_Output Then
            Me.WindowState = FormWindowState.Maximized
        End If
        Call Menu_Rock_On()

        'ｿｰﾄ桁数
        SougouGrid_Col_n = 15

        Dim i As Short
        Dim j As Short
        ' k is an upper bound, so ri has 51 slots (0 to 50). Line_Analysis_IO splits one line into
        ' these slots, and ri(0) holds the record key used by each Select Case.
        Dim k As Short = 50
        Dim ri(k) As Object
        Dim eof_buf As String = ""				    '読込ﾌｧｲﾙ１行ﾃﾞｰﾀ(設定項目)
        Dim path As String
        Dim in_Buf As String
        Dim kbn As String
        Dim obj As String

        ' The bounds give Check_box_n 2 elements, Check_box_c 8 elements (matching CheckBox_c1 to
        ' c8) and Check_box_p 11 elements (matching CheckBox_p0 to p10).
        ReDim Check_box_n(1)
        ReDim Check_box_c(7)
        ReDim Check_box_p(10)

        ' These are the defaults. A "日付印刷" record in Kai_Page.dat replaces them.
        RadioButton01.Checked = True
        RadioButton11.Checked = True

        Call Get_Calc_Condition()

        ' Both flags are only reset here. Nothing later in this method sets them again.
        meisai_Kai_page_Flg = False
        sougou_Kai_page_Flg = False
        path = Data_Dir + "\Kai_Page.dat"
        ' Dir returns an empty string for a missing file, and FileLen rules out an empty file. So
        ' the settings read only happens when the file has content; otherwise the controls keep
        ' their designer or default values.
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then
            If FileLen(path) > 0 Then
                FileOpen(1, path, OpenMode.Input)
                Do Until EOF(1)
                    eof_buf = LineInput(1)
                    ' Clearing ri for each line stops fields from a longer earlier line from
                    ' showing up as extra fields of a shorter line.
                    ReDim ri(k)
                    Call Line_Analysis_IO(eof_buf, ri, k)
                    kbn = ri(0)
                    Select Case kbn
                        Case "明細"
                            ' ri(1) is an Object, so it is converted to Boolean when assigned. The
                            ' field text must be convertible, such as "True" or "False", or the
                            ' assignment throws.
                            CheckBox_Formfeed.Checked = ri(1)
                        Case "総合まとめ"
                            CheckBox_Formfeed_p.Checked = ri(1)
                        Case "印刷条件"
                            CheckBox_Numbering.Checked = ri(1)
                            CheckBox_Numbering_hyousi.Checked = ri(2)
                            CheckBox_Numbering_fsPage.Checked = ri(3)
                            ' Numbering_topNo and ComboBox_pageStyle get their text here, before
                            ' the page-style items are added further down. Setting Text works
                            ' without a matching item.
                            Numbering_topNo.Text = ri(4)
                            ComboBox_pageStyle.Text = ri(5)
                        Case "日付印刷"
                            RadioButton01.Checked = ri(1)
                            RadioButton02.Checked = ri(2)
                            out_d.Text = ri(3)
                            RadioButton11.Checked = ri(4)
                            RadioButton12.Checked = ri(5)
                            ' Only ri(1) and ri(4) feed the global flags; ri(2) and ri(5) only set
                            ' the second radio button of each pair. If the file has no "日付印刷"
                            ' record, Date_Print_Flg, version_Date_Print_Flg and Date_Print_nam
                            ' keep whatever values they had before.
                            If CBool(ri(1)) Then
                                Date_Print_Flg = True
                            Else
                                Date_Print_Flg = False
                            End If
                            Date_Print_nam = ri(3)
                            If CBool(ri(4)) Then
                                version_Date_Print_Flg = True
                            Else
                                version_Date_Print_Flg = False
                            End If
                    End Select
                Loop
                FileClose(1)
            End If
        End If

        ' The message only informs the user; loading goes on after OK.
        If Run_mode = "ﾃﾞﾓ版" Then
            ans = MessageBox.Show("≪デモモード≫で動作中です", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        '個別基礎関連設定
        obj = ""
        ' The name returned in obj becomes entry 7, so it labels both CheckBox_c8 and CheckBox_p8.
        Call Get_Bui_Else_nam_master(obj)
        Add_kbn_nam(7) = obj

        ' Check_box_n(0) is the highest index of the c group. Check_box_n(1) below adds 3 for the
        ' p group's extra boxes p0, p9 and p10. For example, Add_kbn_n = 7 gives 7 and 10, the top
        ' indexes of c1 to c8 (zero-based) and p0 to p10.
        Check_box_n(0) = Add_kbn_n
        CheckBox_c1.Text = Add_kbn_nam(0)
        CheckBox_c2.Text = Add_kbn_nam(1)
        CheckBox_c3.Text = Add_kbn_nam(2)
        CheckBox_c4.Text = Add_kbn_nam(3)
        CheckBox_c5.Text = Add_kbn_nam(4)
        CheckBox_c6.Text = Add_kbn_nam(5)
        CheckBox_c7.Text = Add_kbn_nam(6)
        CheckBox_c8.Text = Add_kbn_nam(7)

        'RC一連関連
        Rcichiren_n = 4
        ' Rcichiren_n is an upper bound, so there are five entries. Entry 0 gives
        ' Data_Dir\RC一連基礎_Input.dat and a matching .tmp file. The same pattern is used for the RC
        ' individual, S series and S individual groups below.
        ReDim Rcichiren_nam(Rcichiren_n)
        Rcichiren_nam(0) = "RC一連基礎"
        Rcichiren_nam(1) = "RC一連柱"
        Rcichiren_nam(2) = "RC一連梁"
        Rcichiren_nam(3) = "RC一連ｽﾗﾌﾞ"
        Rcichiren_nam(4) = "RC一連壁"
        ReDim Rcichiren_Data_nam(Rcichiren_n)
        ReDim input_Rcichiren_Data_path(Rcichiren_n)
        ReDim input_Rcichiren_Temp_path(Rcichiren_n)
        For i = 0 To Rcichiren_n
            Rcichiren_Data_nam(i) = Rcichiren_nam(i) + "_Input"
            input_Rcichiren_Data_path(i) = Data_Dir + "\" + Rcichiren_Data_nam(i) + ".dat"
            input_Rcichiren_Temp_path(i) = Data_Dir + "\" + Rcichiren_Data_nam(i) + ".tmp"
        Next
        '--RC個別関連
        Rckobetu_n = 4
        ReDim Rckobetu_nam(Rckobetu_n)
        Rckobetu_nam(0) = "RC個別基礎"
        Rckobetu_nam(1) = "RC個別柱"
        Rckobetu_nam(2) = "RC個別梁"
        Rckobetu_nam(3) = "RC個別ｽﾗﾌﾞ"
        Rckobetu_nam(4) = "RC個別壁"
        ReDim Rckobetu_Data_nam(Rckobetu_n)
        ReDim input_Rckobetu_Data_path(Rckobetu_n)
        ReDim input_Rckobetu_Temp_path(Rckobetu_n)
        For i = 0 To Rckobetu_n
            Rckobetu_Data_nam(i) = Rckobetu_nam(i) + "_Input"
            input_Rckobetu_Data_path(i) = Data_Dir + "\" + Rckobetu_Data_nam(i) + ".dat"
            input_Rckobetu_Temp_path(i) = Data_Dir + "\" + Rckobetu_Data_nam(i) + ".tmp"
        Next
        '--S一連関連
        Sichiren_n = 1
        ' The S groups use bound 1, so each has two entries, column and beam.
        ReDim Sichiren_nam(Sichiren_n)
        Sichiren_nam(0) = "S一連柱"
        Sichiren_nam(1) = "S一連梁"
        ReDim Sichiren_Data_nam(Sichiren_n)
        ReDim input_Sichiren_Data_path(Sichiren_n)
        ReDim input_Sichiren_Temp_path(Sichiren_n)
        For i = 0 To Sichiren_n
            Sichiren_Data_nam(i) = Sichiren_nam(i) + "_Input"
            input_Sichiren_Data_path(i) = Data_Dir + "\" + Sichiren_Data_nam(i) + ".dat"
            input_Sichiren_Temp_path(i) = Data_Dir + "\" + Sichiren_Data_nam(i) + ".tmp"
        Next
        '--S個別関連
        Skobetu_n = 1
        ReDim Skobetu_nam(Skobetu_n)
        Skobetu_nam(0) = "S個別柱"
        Skobetu_nam(1) = "S個別梁"
        ReDim Skobetu_Data_nam(Skobetu_n)
        ReDim input_Skobetu_Data_path(Skobetu_n)
        ReDim input_Skobetu_Temp_path(Skobetu_n)
        For i = 0 To Skobetu_n
            Skobetu_Data_nam(i) = Skobetu_nam(i) + "_Input"
            input_Skobetu_Data_path(i) = Data_Dir + "\" + Skobetu_Data_nam(i) + ".dat"
            input_Skobetu_Temp_path(i) = Data_Dir + "\" + Skobetu_Data_nam(i) + ".tmp"
        Next

        Check_box_n(1) = Add_kbn_n + 3
        CheckBox_p0.Text = "総合まとめ"
        CheckBox_p1.Text = Add_kbn_nam(0)
        CheckBox_p2.Text = Add_kbn_nam(1)
        CheckBox_p3.Text = Add_kbn_nam(2)
        CheckBox_p4.Text = Add_kbn_nam(3)
        CheckBox_p5.Text = Add_kbn_nam(4)
        CheckBox_p6.Text = Add_kbn_nam(5)
        CheckBox_p7.Text = Add_kbn_nam(6)
        CheckBox_p8.Text = Add_kbn_nam(7)
        CheckBox_p9.Text = "建具リスト"
        CheckBox_p10.Text = "複合仕上げリスト"

        ' With OwnerDrawFixed, the tab captions are painted by the control's DrawItem event, not
        ' by the system.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

        '明細小計-------------------------------
        Call Set_DataGrid_Format()

        '--------------------------------明細小計
        Call Get_Koj_Kbn_master()
        ' Get_Koj_Kbn_master must run before the copy below, because it supplies mas_Koj_kbn_n and
        ' the name arrays.
        Call Get_Bui_master_Kutai()

        Call Get_Buk_Gaiyou()

        'リスト型表示ｺﾝﾎﾞ集計条件
        Calc_Koj_Kbn_n = mas_Koj_kbn_n
        ' The construction-division names and titles are copied into the Calc_ arrays with the
        ' same bound.
        ReDim Calc_Koj_Kbn_nam(Calc_Koj_Kbn_n)
        ReDim Calc_Koj_Kbn_meisyou(Calc_Koj_Kbn_n)
        ' Each combo starts with an empty item so that "no division" can be chosen. Divisions with
        ' blank names are left out of the combos, but the error-file loops below still visit them.
        ComboBox_MatomeKoj.Items.Add("")
        ComboBox_sougou.Items.Add("")
        ComboBox_Del_kek.Items.Add("")
        For i = 0 To Calc_Koj_Kbn_n
            Calc_Koj_Kbn_nam(i) = mas_Koj_kbn_nam(i)
            Calc_Koj_Kbn_meisyou(i) = mas_Koj_kbn_meisyou(i)
            If Len(Trim(Calc_Koj_Kbn_nam(i))) > 0 Then
                ComboBox_MatomeKoj.Items.Add(Calc_Koj_Kbn_nam(i))
                ComboBox_sougou.Items.Add(Calc_Koj_Kbn_nam(i))
                ComboBox_Del_kek.Items.Add(Calc_Koj_Kbn_nam(i))
            End If
        Next

        obj = ""
        ' A non-empty obj is shown as a message and skips all the remaining setup, including error
        ' lists, masters, building data and grids. The form then stays open with only the parts
        ' filled so far.
        Call Get_Barzai_master(obj)
        If Len(obj) > 0 Then
            ans = MessageBox.Show(obj, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else

            '--個別関連
            ReDim err_mes_Rcichiren_path(Calc_Koj_Kbn_n, Rcichiren_n)
            For j = 0 To Calc_Koj_Kbn_n
                in_Buf = ""
                If Len(Trim(Calc_Koj_Kbn_nam(j))) > 0 Then
                    in_Buf = Trim(Calc_Koj_Kbn_nam(j)) + "_"
                End If
                For i = 0 To Rcichiren_n
                    err_mes_Rcichiren_path(j, i) = Data_Dir + "\Temp\" + in_Buf + Rcichiren_Data_nam(i) + "_err.dat"
                    If Len(Dir(err_mes_Rcichiren_path(j, i), FileAttribute.Normal)) > 0 Then
                        If FileLen(err_mes_Rcichiren_path(j, i)) > 0 Then
                            FileOpen(1, err_mes_Rcichiren_path(j, i), OpenMode.Input)
                            Do Until EOF(1)
                                eof_buf = LineInput(1)
                                If Len(Trim(eof_buf)) > 0 Then
                                    ' Items.Add returns the new index. Selecting it keeps the
                                    ' newest line in view. Blank lines are not added.
                                    List_err.SelectedIndex = List_err.Items.Add(eof_buf)
                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next
            Next

            ' The same read runs for the RC individual group, with index pairs (division, member)
            ' up to (Calc_Koj_Kbn_n, Rckobetu_n).
            ReDim err_mes_Rckobetu_path(Calc_Koj_Kbn_n, Rckobetu_n)
            For j = 0 To Calc_Koj_Kbn_n
                in_Buf = ""
                If Len(Trim(Calc_Koj_Kbn_nam(j))) > 0 Then
                    in_Buf = Trim(Calc_Koj_Kbn_nam(j)) + "_"
                End If
                For i = 0 To Rckobetu_n
                    err_mes_Rckobetu_path(j, i) = Data_Dir + "\Temp\" + in_Buf + Rckobetu_Data_nam(i) + "_err.dat"
                    If Len(Dir(err_mes_Rckobetu_path(j, i), FileAttribute.Normal)) > 0 Then
                        If FileLen(err_mes_Rckobetu_path(j, i)) > 0 Then
                            FileOpen(1, err_mes_Rckobetu_path(j, i), OpenMode.Input)
                            Do Until EOF(1)
                                eof_buf = LineInput(1)
                                If Len(Trim(eof_buf)) > 0 Then
                                    List_err.SelectedIndex = List_err.Items.Add(eof_buf)
                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next
            Next

            ' The same read runs for the S series group, with two member entries per division.
            ReDim err_mes_Sichiren_path(Calc_Koj_Kbn_n, Sichiren_n)
            For j = 0 To Calc_Koj_Kbn_n
                in_Buf = ""
                If Len(Trim(Calc_Koj_Kbn_nam(j))) > 0 Then
                    in_Buf = Trim(Calc_Koj_Kbn_nam(j)) + "_"
                End If
                For i = 0 To Sichiren_n
                    err_mes_Sichiren_path(j, i) = Data_Dir + "\Temp\" + in_Buf + Sichiren_Data_nam(i) + "_err.dat"
                    If Len(Dir(err_mes_Sichiren_path(j, i), FileAttribute.Normal)) > 0 Then
                        If FileLen(err_mes_Sichiren_path(j, i)) > 0 Then
                            FileOpen(1, err_mes_Sichiren_path(j, i), OpenMode.Input)
                            Do Until EOF(1)
                                eof_buf = LineInput(1)
                                If Len(Trim(eof_buf)) > 0 Then
                                    List_err.SelectedIndex = List_err.Items.Add(eof_buf)
                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next
            Next

            ' The same read runs for the S individual group, with two member entries per division.
            ReDim err_mes_Skobetu_path(Calc_Koj_Kbn_n, Skobetu_n)
            For j = 0 To Calc_Koj_Kbn_n
                in_Buf = ""
                If Len(Trim(Calc_Koj_Kbn_nam(j))) > 0 Then
                    in_Buf = Trim(Calc_Koj_Kbn_nam(j)) + "_"
                End If
                For i = 0 To Skobetu_n
                    err_mes_Skobetu_path(j, i) = Data_Dir + "\Temp\" + in_Buf + Skobetu_Data_nam(i) + "_err.dat"
                    If Len(Dir(err_mes_Skobetu_path(j, i), FileAttribute.Normal)) > 0 Then
                        If FileLen(err_mes_Skobetu_path(j, i)) > 0 Then
                            FileOpen(1, err_mes_Skobetu_path(j, i), OpenMode.Input)
                            Do Until EOF(1)
                                eof_buf = LineInput(1)
                                If Len(Trim(eof_buf)) > 0 Then
                                    List_err.SelectedIndex = List_err.Items.Add(eof_buf)
                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next
            Next

            ' Here the file name uses Add_kbn_nam(i) directly, without the "_Input" suffix, for
            ' indexes 0 to Add_kbn_n.
            ReDim err_mes_path(Calc_Koj_Kbn_n, Add_kbn_n)
            For j = 0 To Calc_Koj_Kbn_n
                in_Buf = ""
                If Len(Trim(Calc_Koj_Kbn_nam(j))) > 0 Then
                    in_Buf = Trim(Calc_Koj_Kbn_nam(j)) + "_"
                End If
                For i = 0 To Add_kbn_n
                    err_mes_path(j, i) = Data_Dir + "\Temp\" + in_Buf + Add_kbn_nam(i) + "_err.dat"
                    If Len(Dir(err_mes_path(j, i), FileAttribute.Normal)) > 0 Then
                        If FileLen(err_mes_path(j, i)) > 0 Then
                            FileOpen(1, err_mes_path(j, i), OpenMode.Input)
                            Do Until EOF(1)
                                eof_buf = LineInput(1)
                                If Len(Trim(eof_buf)) > 0 Then
                                    List_err.SelectedIndex = List_err.Items.Add(eof_buf)
                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next
            Next
            ' Once all error files are loaded, the selection left by the last Add is cleared.
            List_err.SelectedIndex = -1

            ' In this branch obj is still the empty string left by Get_Barzai_master. Its value
            ' after this call is not checked.
            Call Get_Koj_Syu_master(obj)

            ' ComboBox_Hasseizai and, below, ComboBox_kousyu both list mas_Koj_syu_nam(0 to
            ' mas_Koj_syu_n), including any blank names.
            For i = 0 To mas_Koj_syu_n
                ComboBox_Hasseizai.Items.Add(mas_Koj_syu_nam(i))
            Next

            '単位ﾏｽﾀ読み込み
            Call Get_Tani_master()

            '工種ｺﾝﾎﾞ
            Call Get_Koj_Syu_master(obj)
            For i = 0 To mas_Koj_syu_n
                ComboBox_kousyu.Items.Add(mas_Koj_syu_nam(i))
            Next

            'RC配置ﾏｽﾀ読込
            Call Get_rc_vol_Z()
            'RC配置(XY)ﾏｽﾀ読込
            Call Get_rc_vol_XY()

            '現況GL,FLh
            Call Get_Genkyou_Gl_Lvl()
            'コンクリート材料表(設定のみ)
            Call Get_Con_zai_Z()
            '鉄筋本数
            Call Get_Bar_pos_Add()

            '各データ行数取得
            Call Get_Fnd_Lst_Count()
            Call Get_Gir_Lst_Count()
            Call Get_Gmas_Lst_Count()
            Call Get_Col_Lst_Count()
            Call Get_Flo_Lst_Count()
            Call Get_Slb_Lst_Count()
            Call Get_Wpl_Lst_Count()
            Call Get_Wal_Lst_Count()

            '入力工区ﾏｽﾀ読込
            Call Set_SKutai_master(obj)
            ' A non-empty obj is shown as "<name> ﾏｽﾀｰを確認ください。" and skips the building data, check
            ' data, output settings and grid setup below.
            If Len(Trim(obj)) > 0 Then
                smsg = obj + " ﾏｽﾀｰを確認ください。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else

                '鉄骨部材位置設定
                Call Get_Steel_pos_Add()

                '建物ﾃﾞｰﾀ取り込み
                path = Data_Dir + "\Buk_Gaiyou.dat"
                ' Lines are handled by order within each key. The first to fourth "建物概要" lines
                ' fill Data_Nam, Buk_jyusyo, Buk_youto and Buk_kouzou, and any fifth or later line
                ' is ignored. The first to fifth "建物規模" lines fill the building-area, floor-area
                ' and X/Y/Z span values. Lines with other keys do not move either counter.
                If Len(Dir(path, FileAttribute.Normal)) > 0 Then
                    If FileLen(path) > 0 Then
                        FileOpen(1, path, OpenMode.Input)
                        Dim j1 As Integer = 0
                        Dim j2 As Integer = 0
                        Do While Not EOF(1)
                            eof_buf = LineInput(1)
                            ReDim ri(k)
                            Call Line_Analysis_IO(eof_buf, ri, k)
                            kbn = ri(0)
                            Select Case kbn
                                Case "建物概要"
                                    Select Case j1
                                        Case 0
                                            Data_Nam = ri(1)
                                        Case 1
                                            Buk_jyusyo = ri(1)
                                        Case 2
                                            Buk_youto = ri(1)
                                        Case 3
                                            Buk_kouzou = ri(1)
                                    End Select
                                    j1 = j1 + 1
                                Case "建物規模"
                                    Select Case j2
                                        Case 0
                                            Buk_kenci_org = ri(1)
                                        Case 1
                                            Buk_nobe_org = ri(1)
                                        Case 2
                                            Buk_xspn = ri(1)
                                        Case 3
                                            Buk_yspn = ri(1)
                                        Case 4
                                            Buk_zspn = ri(1)
                                    End Select
                                    j2 = j2 + 1
                            End Select
                        Loop
                        FileClose(1)
                    End If
                End If
                ' Only divisions with a blank name get defaults, and only for empty fields. For
                ' example, index 0 with a blank name, an empty mas_Koj_kbn_ken(0) and
                ' Buk_kenci_org "120" gets "120". Named divisions and filled fields are left as
                ' they are.
                For i = 0 To Calc_Koj_Kbn_n
                    If Len(Trim(Calc_Koj_Kbn_nam(i))) <= 0 Then
                        If Len(Trim(mas_Koj_kbn_ken(i))) <= 0 And Len(Trim(Buk_kenci_org)) > 0 Then
                            mas_Koj_kbn_ken(i) = Buk_kenci_org
                        End If
                        If Len(Trim(mas_Koj_kbn_nob(i))) <= 0 And Len(Trim(Buk_nobe_org)) > 0 Then
                            mas_Koj_kbn_nob(i) = Buk_nobe_org
                        End If
                    End If
                Next

                '入力ﾁｪｯｸﾃﾞｰﾀ作成
                Call Check_InputData()
                '出力ﾁｪｯｸﾃﾞｰﾀ作成
                Call Check_OutputData()

                ' Output goes to the screen by default, and the cyan background marks the selected
                ' output button.
                RadioButton_OutScreen.Checked = True
                RadioButton_OutScreen.BackColor = Color.Cyan

                Call Set_Grobal_Hensuu()

                ' These are the page-number styles; the last item is a single space. Saved text
                ' assigned from Kai_Page.dat earlier stays in place.
                ComboBox_pageStyle.Items.Add("なし")
                ComboBox_pageStyle.Items.Add("【No】")
                ComboBox_pageStyle.Items.Add("＜No＞")
                ComboBox_pageStyle.Items.Add("（No）")
                ComboBox_pageStyle.Items.Add("－No－")
                ComboBox_pageStyle.Items.Add(" ")


                '内訳設定
                Call Get_uchwake_Data()
                ' Val of the text box gives the column count, and a non-numeric value gives 0, so
                ' no column is changed. The count must not be larger than DataGridView_uch's
                ' column count, or Columns(i) throws.
                For i = 0 To Val(uch_Ret.Text) - 1
                    DataGridView_uch.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
                '区切り文字
                ComboBox_kugiri_moj.Items.Add("TAB")
                ComboBox_kugiri_moj.Items.Add("|")
                ComboBox_kugiri_moj.Items.Add(",")
                '▲▲▲区切り文字

                '▼参照ﾘｽﾄ
                ListBox_uch.Items.Add("部位")
                ListBox_uch.Items.Add("項目")
                ListBox_uch.Items.Add("摘要")
                ListBox_uch.Items.Add("数量")
                ListBox_uch.Items.Add("単位")
                '△▲参照ﾘｽﾄ

                '内訳設定
                Call Get_keisan_Data()
                ' Same centering as above, using kei_Ret.Text and DataGridView_kei.
                For i = 0 To Val(kei_Ret.Text) - 1
                    DataGridView_kei.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
                '区切り文字
                ComboBox_kugiri_moj2.Items.Add("TAB")
                ComboBox_kugiri_moj2.Items.Add("|")
                ComboBox_kugiri_moj2.Items.Add(",")
                '▲▲▲区切り文字

                '▼参照ﾘｽﾄ
                ListBox_kei.Items.Add("--1段目--------------------------------")
                ListBox_kei.Items.Add("TopNo")
                ListBox_kei.Items.Add("Top名称")
                ListBox_kei.Items.Add("Top階")
                ListBox_kei.Items.Add("Top倍数")
                ListBox_kei.Items.Add("--2段目--------------------------------")
                ListBox_kei.Items.Add("固定変数名")
                ListBox_kei.Items.Add("固定変数式")
                ListBox_kei.Items.Add("固定変数値")
                ListBox_kei.Items.Add("固定変数ｺﾒﾝﾄ")
                ListBox_kei.Items.Add("--3段目--------------------------------")
                ListBox_kei.Items.Add("SubNo")
                ListBox_kei.Items.Add("Sub部位")
                ListBox_kei.Items.Add("--4段目--------------------------------")
                ListBox_kei.Items.Add("部位")
                ListBox_kei.Items.Add("工種")
                ListBox_kei.Items.Add("項目")
                ListBox_kei.Items.Add("摘要")
                ListBox_kei.Items.Add("単位")
                ListBox_kei.Items.Add("係数")
                ListBox_kei.Items.Add("--5段目--------------------------------")
                ListBox_kei.Items.Add("ｺﾒﾝﾄ")
                ListBox_kei.Items.Add("拾い式")
                ListBox_kei.Items.Add("行結果")
                ListBox_kei.Items.Add("行変数")
                ListBox_kei.Items.Add("--6段目--------------------------------")
                ListBox_kei.Items.Add("小計")
                ListBox_kei.Items.Add("変数")
                ListBox_kei.Items.Add("倍数")
                ListBox_kei.Items.Add("計")
                ListBox_kei.Items.Add("単位")

                ' The sort master and the fittings list are set up last, and only when both master
                ' checks above found no problem.
                Call Set_Sort_Master()

                Call Make_Tategu_List()

            End If

        End If

    End Sub

End Class
