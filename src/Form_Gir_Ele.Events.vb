' Loads the saved girder-element list file into the form and fills every selection combo from
' fixed labels and master files. On close it saves, removes the per-member temp files and unlocks
' the menus. Connection_Data joins the per-member temp files, in list order, into a work file and
' moves it over the list file. Data_Path_Lst is set during load and reused by Connection_Data.
' File number 1 is reused for each read in turn, so each open must be closed before the next one.
Option Strict Off
Option Explicit On

Partial Friend Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    Public WithEvents Label84 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label

#Region "初期処理"

    ''' <summary>
    ''' The label checks are independent and the captured values are never reset between records. A
    ''' record that has no width or depth line therefore carries over the previous record's value.
    ''' Only the S母材 line passes the collected values on.
    ''' </summary>
    Private Sub Form_Ele_Gir_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Data_Buff As String
        Dim Work_Data As String
        Dim Max_Point As Short
        Dim Moji() As Object
        Dim Tmp As Integer
        Dim Barzai_n As Integer
        Dim Row_No As Integer
        Dim Column_No As Short

        Visible = True
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Me.ImeMode = Windows.Forms.ImeMode.Off '半角英数モード

        Call Menu_Rock_On()
        Call Menu_Rock_File(Me.Name)

        ' Connection_Data later replaces the file at this same path, so it must be set here before
        ' any merge runs.
        Data_path_Lst = Data_Dir & "\" & Gir_Ele_Lst_path

        Work_Data = ""
        Max_Point = 10
        ' This gives slots 0 to 10, which is eleven fields for Line_Analysis_IO to fill.
        ReDim Moji(Max_Point)

        ' Dir returns an empty string for a missing file, so a missing file and an empty file both
        ' skip parsing.
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                FileOpen(1, Data_path_Lst, OpenMode.Input)

                Dim No As String
                Dim w_kou As String
                Dim h_kou As String
                Dim sg_ele As String
                No = ""
                w_kou = ""
                h_kou = ""
                sg_ele = ""

                While Not EOF(1)
                    Work_Data = LineInput(1)
                    If InStr(1, Work_Data, "部材符号") > 0 Then
                        ' ReDim without Preserve clears the earlier fields, so a short line leaves
                        ' the later slots Nothing instead of holding values from the previous
                        ' line.
                        ReDim Moji(Max_Point)
                        Call Line_Analysis_IO(Work_Data, Moji, Max_Point)
                        No = Moji(0)
                    End If
                    If InStr(1, Work_Data, "RC梁幅") > 0 Then
                        ReDim Moji(Max_Point)
                        Call Line_Analysis_IO(Work_Data, Moji, Max_Point)
                        w_kou = Moji(2)
                    End If
                    If InStr(1, Work_Data, "RC梁背") > 0 Then
                        ReDim Moji(Max_Point)
                        Call Line_Analysis_IO(Work_Data, Moji, Max_Point)
                        h_kou = Moji(2)
                    End If
                    If InStr(1, Work_Data, "S母材") > 0 Then
                        ReDim Moji(Max_Point)
                        Call Line_Analysis_IO(Work_Data, Moji, Max_Point)
                        sg_ele = Moji(2)
                        ' The S母材 line closes a record. For example, 部材符号 G1, then RC梁幅, RC梁背 and
                        ' S母材 lines give one call with G1's code, width, depth and material. A
                        ' record without this line is never passed to List_no_Up.
                        Call List_no_Up(No, w_kou, h_kou, sg_ele, "New")
                    End If
                End While

                FileClose(1)
            End If
        End If

        ' This runs whether or not the list file existed or was parsed.
        Call Gir_Ele_Development(Data_path_Lst)

        ' Items are added in a fixed order, so each label's SelectedIndex is fixed by that order.
        Combo_rc_syu.Items.Add("全断面")
        Combo_rc_syu.Items.Add("両端･中央")
        Combo_rc_syu.Items.Add("ｉ端･中央･ｊ端")
        Combo_rc_syu.Items.Add("左端･中央･右端")
        Combo_rc_syu.Items.Add("外端･中央･内端")
        Combo_rc_syu.Items.Add("基端･先端")

        Combo_G_b.Items.Add("大梁")
        Combo_G_b.Items.Add("小梁")
        Combo_G_b.Items.Add("片持梁")
        Combo_G_b.Items.Add("ﾀﾞﾐｰ")

        Combo_Koz.Items.Add("RC")
        Combo_Koz.Items.Add("S")
        Combo_Koz.Items.Add("SRC")

        Combo_Kis.Items.Add("一般梁")
        Combo_Kis.Items.Add("基礎梁")
        Combo_Kis.Items.Add("壁梁")
        Combo_Kis.Items.Add("地反力受梁")

        Combo_Ste_syu.Items.Add("全断面")
        Combo_Ste_syu.Items.Add("両端･中央")
        Combo_Ste_syu.Items.Add("ｉ端･中央･ｊ端")
        Combo_Ste_syu.Items.Add("左端･中央･右端")
        Combo_Ste_syu.Items.Add("外端･中央･内端")
        Combo_Ste_syu.Items.Add("基端･先端")

        ' The leading empty item lets the field be shown as not set.
        Combo_GL.Items.Add("")
        Combo_GL.Items.Add("算出する")
        Combo_GL.Items.Add("算出しない")

        Combo_TOKO.Items.Add("")
        Combo_TOKO.Items.Add("算出する")
        Combo_TOKO.Items.Add("算出しない")

        '
        '配筋ﾏｽﾀｰの読込み
        '
        Data_Buff = ""
        Call Get_Barzai_master(Data_Buff)
        ' If Get_Barzai_master returns any text, it is shown and the whole Else branch is skipped.
        ' That includes the bar combos, the concrete and formwork masters, the member-code master
        ' and the RC conditions.
        If Len(Data_Buff) > 0 Then
            ans = MessageBox.Show(Data_Buff, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Combo_bar_z.Items.Add("")
            Combo_stp_z0.Items.Add("")
            Combo_stp_z1.Items.Add("")
            Combo_stp_z2.Items.Add("")
            Combo_har_z.Items.Add("")
            Combo_hab_z.Items.Add("")
            Combo_hoj_z.Items.Add("")
            ' The loop includes mas_Barzai_n and skips blank names. Each of the seven combos gets
            ' an empty first entry followed by the same list of names.
            For Barzai_n = 0 To mas_Barzai_n
                If Len(Trim(mas_Barzai_nam(Barzai_n))) > 0 Then
                    Combo_bar_z.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_stp_z0.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_stp_z1.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_stp_z2.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_har_z.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_hab_z.Items.Add(mas_Barzai_nam(Barzai_n))
                    Combo_hoj_z.Items.Add(mas_Barzai_nam(Barzai_n))
                End If
            Next
            '
            '端部処理
            '
            Dim shochi_label(1) As String
            shochi_label(0) = ""
            shochi_label(1) = "機械定着"
            For Tmp = 0 To 1
                Combo_bar_t.Items.Add(shochi_label(Tmp))
            Next
            '
            '主筋継手
            '
            Dim jnt_label(3) As String
            jnt_label(0) = ""
            jnt_label(1) = "圧接継手"
            jnt_label(2) = "機械継手"
            jnt_label(3) = "重ね継手"
            For Tmp = 0 To 3
                Combo_bar_j.Items.Add(jnt_label(Tmp))
                Combo_stp_j.Items.Add(jnt_label(Tmp))
                Combo_har_j.Items.Add(jnt_label(Tmp))
            Next
            '
            'スタラップ
            '
            Dim stp_label(1) As String
            stp_label(0) = ""
            stp_label(1) = "溶接閉鎖筋"
            For Tmp = 0 To 1
                Combo_stp_t.Items.Add(stp_label(Tmp))
            Next

            '
            'コンクリート mas_Concrete.dat読込み
            '
            Data_Buff = ""
            ' The file is read in two passes. The first counts non-blank lines, and the counter is
            ' then turned into the array's upper bound. For example, 3 non-blank lines give
            ' mas_con_n 2 and slots 0 to 2. With no non-blank lines, or no file, there is one
            ' empty slot.
            mas_con_n = 0
            ReDim mas_con_nam(mas_con_n)

            Data_Buff = Data_Dir & "\mas_Concrete.dat"
            If Len(Dir(Data_Buff)) > 0 Then
                If FileLen(Data_Buff) > 0 Then
                    FileOpen(1, Data_Buff, OpenMode.Input)
                    While Not EOF(1)
                        Work_Data = LineInput(1)
                        If Len(Trim(Work_Data)) > 0 Then mas_con_n += 1
                    End While
                    If mas_con_n > 0 Then mas_con_n -= 1
                    ReDim mas_con_nam(mas_con_n)

                    Row_No = 0
                    ' This rewinds file 1 to its first byte so the second pass sees the same lines
                    ' that were counted.
                    Seek(1, 1)
                    While Not EOF(1)
                        Work_Data = LineInput(1)
                        If Len(Trim(Work_Data)) > 0 Then
                            mas_con_nam(Row_No) = Work_Data
                            Row_No += 1
                        End If
                    End While
                    FileClose(1)
                End If
            End If
            '
            ' 型枠材料 mas_Katawaku.dat読込み
            '
            mas_wak_n = 0
            ReDim mas_wak_nam(mas_wak_n)

            Data_Buff = Data_Dir & "\mas_Katawaku.dat"
            If Len(Dir(Data_Buff)) > 0 Then
                If FileLen(Data_Buff) > 0 Then
                    FileOpen(1, Data_Buff, OpenMode.Input)
                    While Not EOF(1)
                        Work_Data = LineInput(1)
                        If Len(Trim(Work_Data)) > 0 Then mas_wak_n += 1
                    End While
                    If mas_wak_n > 0 Then mas_wak_n -= 1
                    ReDim mas_wak_nam(mas_wak_n)

                    Row_No = 0
                    Seek(1, 1)
                    While Not EOF(1)
                        Work_Data = LineInput(1)
                        If Len(Trim(Work_Data)) > 0 Then
                            mas_wak_nam(Row_No) = Work_Data
                            Row_No += 1
                        End If
                    End While
                    FileClose(1)
                End If
            End If

            '
            '部材符号ﾏｽﾀｰの登録
            '
            Data_Buff = ""
            Call Set_SKutai_master(Data_Buff)

            Combo_master.Items.Clear()
            ' After Clear the combo is refilled, with index 0 to mas_koz_n inclusive.
            For Column_No = 0 To mas_koz_n
                Combo_master.Items.Add(mas_koz_name(Column_No))
            Next

            Call Get_Rc_Condition() 'RC梁条件
        End If

    End Sub

#End Region

    Private Sub Form_Ele_Gir_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Data_path_name As String

        ' Put_data(0) runs before the temp files are deleted.
        Call Put_data(0)

        Data_path_name = Data_Dir & "\Temp\Gir_Ele_*.tmp"
        ' Kill with a wildcard removes every matching file, but it raises an error when nothing
        ' matches. The Dir check avoids that error.
        If Len(Dir(Data_path_name)) > 0 Then
            Kill(Data_path_name)
        End If

        ' This releases the menu lock set by Menu_Rock_On at load.
        Call Menu_Rock_Off()

    End Sub

#Region "リスト確定処理"

    ''' <summary>
    ''' The output follows the order of List_no. Each member's temp file is appended whole, with
    ''' blank lines dropped.
    ''' </summary>
    Private Sub Connection_Data()
        Dim Work_Data As String
        Dim Data_path_Work As String
        Dim Data_path_name As String
        Dim i As Integer
        Dim Read_Count As Integer

        Work_Data = ""
        Data_path_Work = Data_Dir & "\Temp\Gir_Ele_Work.tmp"

        ' Output mode truncates any earlier work file. Number 11 stays open while number 1 is
        ' opened and closed for each source file.
        FileOpen(11, Data_path_Work, OpenMode.Output)

        For i = 0 To List_no.Items.Count - 1
            Dim Kou_Code As String
            ' The first 10 characters of an item are taken as its member code. Items whose code is
            ' blank are skipped, and Set_Ident_Code turns the code into the temp file name part.
            Kou_Code = Microsoft.VisualBasic.Left(List_no.Items.Item(i), 10)
            If Len(Trim(Kou_Code)) > 0 Then
                Data_path_name = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(Kou_Code) & ".tmp"
                If Len(Dir(Data_path_name)) > 0 Then
                    If FileLen(Data_path_name) > 0 Then
                        FileOpen(1, Data_path_name, OpenMode.Input)

                        While Not EOF(1)
                            Work_Data = LineInput(1)
                            If Len(Trim(Work_Data)) > 0 Then
                                PrintLine(11, Work_Data)
                            End If
                            Read_Count += 1
                        End While
                        FileClose(1)
                    End If
                End If
            End If
        Next i

        FileClose(11)

        'データ置き場の統括ファイルに書き込み
        If Len(Dir(Data_path_Work)) > 0 Then
            ' The list file is replaced when the merge produced data or the list is empty, so an
            ' empty merge of a non-empty list leaves the saved list unchanged.
            If FileLen(Data_path_Work) > 0 Or List_no.Items.Count = 0 Then

                ' Rename fails when the target already exists, so the old list file is deleted
                ' first.
                If Len(Dir(Data_path_Lst)) > 0 Then
                    Kill(Data_path_Lst)
                End If
                Rename(Data_path_Work, Data_path_Lst)

            End If
        End If

    End Sub

#End Region

End Class
