' Prepares the manual steel takeoff form when it loads. It derives the window title and data file
' paths from the start-up position, then loads the master tables in order: construction, part,
' work type, unit and steel-type. It stops with a message whenever a master loader returns a
' non-blank message. It then builds the grid and tab captions and fills shared arrays from
' optional master files in the data folder. Each optional file is read twice: first to count the
' lines it keeps, then to fill arrays sized from that count.
Option Explicit On
Option Infer On

Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

#Region " 工事別要素項目のマスタ"

#End Region

#Region " 鉄骨母材マスタ"



#End Region

    Private Sub Form_Manual_Tekkotu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The start-up position indexes both Add_kbn_nam and tek_Data_nam below, so it must be set
        ' before the title and paths are built.
        Add_Position = Add_Manual_StartingArgument

        If screen_Input = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' Taitol is also the caption of every message box shown later in this handler.
        Taitol = Add_kbn_nam(Add_Position) & "積算"

        Menu_Rock_On()
        Menu_Rock_File(Me.Name)

        ' The form is made visible before the masters load, so its window shows while any error
        ' message below is up.
        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Me.ImeMode = Windows.Forms.ImeMode.Off

        Temp_Path_name_Header = "\" & tek_Data_nam(Add_Position)
        ' The data file path is the data folder, a backslash, the position's tek_Data_nam entry
        ' and ".dat".
        Data_path = Data_Dir & Temp_Path_name_Header & ".dat"

        Input_List_path = Data_Dir & "\" & Add_kbn_nam(Add_Position) & "_InputList.dat"

        Label_Add_koumoku.Text = Add_Koumoku_Function

        '******* 工事マスタ ********
        Get_Koj_Kbn_master()

        '************ 部位マスタ ***********
        Get_Bui_master_Kutai()

        '************* 工種マスタ ***********
        Dim msg As String = ""
        ' A non-blank msg returned here ends the load at once. The grids and arrays below then
        ' stay unset for this form.
        Get_Koj_Syu_master(msg)

        Dim i As Short
        If Len(Trim(msg)) > 0 Then
            smsg = msg & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Two passes collect work-type names whose kind code contains "S". The first pass counts
        ' them and the second copies them in master order.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)

        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "S") <> 0 Then
                wk_ksy_n += 1
            End If
        Next i

        ' ReDim takes an upper bound, so three matching work types give indexes 0 to 3, and the
        ' loop below fills 0 to 2.
        ReDim wk_ksy_nam(wk_ksy_n)

        Dim k As Short = 0

        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "S") <> 0 Then
                wk_ksy_nam(k) = mas_Koj_syu_nam(i)
                k = k + 1
            End If
        Next i

        msg = ""
        Set_SKutai_master(msg)

        If Len(Trim(msg)) > 0 Then
            smsg = msg & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Only non-blank structural master names are offered in the combo box, so blank master
        ' rows leave no empty items.
        For i = 0 To mas_koz_n
            If Len(Trim(mas_koz_name(i))) > 0 Then
                Me.ComboBox_mas.Items.Add(mas_koz_name(i))
            End If
        Next

        Call Copy_S_master()

        '************ 単位マスタ ***********
        Get_Tani_master()

        ' msg still holds the value checked after the first call, which was blank or the handler
        ' would have exited.
        Set_SKutai_master(msg)

        If Len(Trim(msg)) > 0 Then
            smsg = msg & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Call Get_rc_vol_Z()

        Get_Steel_pos_Add()

        Get_S_Condition()

        Label_Bolt_syu.Text = "標準HTB：" & Steel_htb_zai

        Call Get_Steel_Zsyu_Add(msg)

        If Len(Trim(msg)) > 0 Then
            smsg = msg & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Call Set_DataGrid_Format()

        Call Get_InputData_List()

        Call Start_DataGridview1()

        ' With OwnerDrawFixed the TabControl raises DrawItem for each tab instead of painting the
        ' captions itself.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl1.TabPages(0).Text = "拾い入力"
        TabControl1.TabPages(1).Text = "検索･置換"
        TabControl1.TabPages(2).Text = "項目ﾏｽﾀｰ"
        TabControl1.TabPages(3).Text = "入力ﾃﾞｰﾀ"

        RckutaiGrid_Col_n = Grid101_Col_n

        '****** 工事ﾏｽﾀｰ要素入力マスタの取り込み
        Dim wrkstring As String = ""
        ' These arrays are sized to their current counts first. A missing, empty or blank-only
        ' file then still leaves an array to index.
        ReDim koz_h_s(koz_h_n)
        ReDim koz_sh_s(koz_sh_n)
        ReDim koz_c_s(koz_c_n)
        ReDim koz_lc_s(koz_lc_n)
        ReDim koz_box_s(koz_box_n)
        ReDim koz_pip_s(koz_pip_n)

        ' The case index picks the file, and the matching case below picks the array. Case 3 reads
        ' "mas_koz_[.dat" into koz_c_s, and case 4 reads "mas_koz_C.dat" into koz_lc_s.
        For i = 0 To 6
            Dim filenam As String = ""
            Select Case i
                Case 0
                    filenam = "mas_koz_H.dat"
                Case 1
                    filenam = "mas_koz_SH.dat"
                Case 2
                    filenam = "mas_koz_I.dat"
                Case 3
                    filenam = "mas_koz_[.dat"
                Case 4
                    filenam = "mas_koz_C.dat"
                Case 5
                    filenam = "mas_koz_Box.dat"
                Case 6
                    filenam = "mas_koz_Pip.dat"
            End Select

            Dim path_filenam As String = Data_Dir & "\" & filenam

            ' Dir returns an empty string when the file does not exist, so that file is skipped
            ' and its array keeps its earlier size.
            If Len(Dir(path_filenam, FileAttribute.Normal)) <= 0 Then
            Else
                If FileLen(path_filenam) <= 0 Then
                Else
                    Dim data_n As Integer
                    ' File number 1 is used for every file in both loops. Each file is closed
                    ' before the next one is opened.
                    FileOpen(1, path_filenam, OpenMode.Input)
                    ' The first pass only counts non-blank lines. For lines "A", blank, "B",
                    ' data_n ends at 1, so the array gets indexes 0 to 1.
                    data_n = -1
                    Seek(1, 1)
                    Do Until EOF(1)
                        wrkstring = LineInput(1)
                        If Len(Trim(wrkstring)) > 0 Then
                            data_n = data_n + 1
                        End If
                    Loop
                    ' If every line was blank, data_n stays -1. The array is not resized and
                    ' nothing is read.
                    If data_n < 0 Then
                    Else
                        Select Case i
                            Case 0
                                koz_h_n = data_n
                                ReDim koz_h_s(koz_h_n)
                            Case 1
                                koz_sh_n = data_n
                                ReDim koz_sh_s(koz_sh_n)
                            Case 2
                                koz_i_n = data_n
                                ReDim koz_i_s(koz_i_n)
                            Case 3
                                koz_c_n = data_n
                                ReDim koz_c_s(koz_c_n)
                            Case 4
                                koz_lc_n = data_n
                                ReDim koz_lc_s(koz_lc_n)
                            Case 5
                                koz_box_n = data_n
                                ReDim koz_box_s(koz_box_n)
                            Case 6
                                koz_pip_n = data_n
                                ReDim koz_pip_s(koz_pip_n)
                        End Select

                        data_n = -1
                        ' Seek(1, 1) moves back to the first byte, so the second pass rereads the
                        ' file from its start.
                        Seek(1, 1)
                        Do Until EOF(1)
                            wrkstring = LineInput(1)
                            If Len(Trim(wrkstring)) > 0 Then
                                data_n = data_n + 1
                            Else
                                ' Blank lines are skipped without moving data_n, which keeps the
                                ' fill index in step with the count from the first pass.
                                Continue Do
                            End If

                            Dim csv_n As Short = 15
                            Dim csv_str(csv_n) As Object
                            ' Each line is split into up to 16 fields, indexes 0 to 15. Only field
                            ' 4 is kept for these masters.
                            Call Line_Analysis_IO(wrkstring, csv_str, csv_n)
                            Select Case i
                                Case 0
                                    koz_h_s(data_n) = csv_str(4)
                                Case 1
                                    koz_sh_s(data_n) = csv_str(4)
                                Case 2
                                    koz_i_s(data_n) = csv_str(4)
                                Case 3
                                    koz_c_s(data_n) = csv_str(4)
                                Case 4
                                    koz_lc_s(data_n) = csv_str(4)
                                Case 5
                                    koz_box_s(data_n) = csv_str(4)
                                Case 6
                                    koz_pip_s(data_n) = csv_str(4)
                            End Select
                        Loop
                    End If
                    FileClose(1)
                End If
            End If

        Next i

        '****** 鉄骨母材マスタの取り込み
        ReDim koz_gir_f(koz_gir_n)
        ' The girder and column master arrays are sized to their current counts for the same
        ' reason as the arrays above.
        ReDim koz_gir_s(koz_gir_n)

        ReDim koz_col_f(koz_col_n)
        ReDim koz_col_s(koz_col_n)

        For i = 0 To 1
            Dim filenam As String = ""
            Select Case i
                Case 0
                    filenam = "Gir_Ele_Lst.dat"
                Case 1
                    filenam = "Col_Ele_Lst.dat"
            End Select

            Dim path_filenam As String = Data_Dir & "\" & filenam

            If Len(Dir(path_filenam, FileAttribute.Normal)) <= 0 Then
            Else
                If FileLen(path_filenam) <= 0 Then
                Else
                    Dim data_n As Integer
                    FileOpen(1, path_filenam, OpenMode.Input)
                    data_n = -1
                    Seek(1, 1)
                    Do Until EOF(1)
                        wrkstring = LineInput(1)
                        ' InStr returns a position, not a Boolean. True converts to -1, with every
                        ' bit set, so the And is nonzero only when the line is non-blank and
                        ' contains "S母材".
                        If (Len(Trim(wrkstring)) > 0) And InStr(1, wrkstring, "S母材") Then
                            data_n = data_n + 1
                        End If
                    Loop
                    If data_n < 0 Then
                    Else
                        Select Case i
                            Case 0
                                koz_gir_n = data_n
                                ReDim koz_gir_f(koz_gir_n)
                                ReDim koz_gir_s(koz_gir_n)
                            Case 1
                                koz_col_n = data_n
                                ReDim koz_col_f(koz_col_n)
                                ReDim koz_col_s(koz_col_n)
                        End Select

                        data_n = -1
                        Seek(1, 1)
                        Do Until EOF(1)
                            wrkstring = LineInput(1)
                            ' The same filter as the counting pass must be used here. Otherwise
                            ' data_n could pass the upper bound set from the count.
                            If (Len(Trim(wrkstring)) > 0) And InStr(1, wrkstring, "S母材") Then
                                data_n = data_n + 1
                            Else
                                Continue Do
                            End If

                            Dim csv_n As Short = 15
                            Dim csv_str(csv_n) As Object
                            ' Field 0 goes to the _f array and field 2 to the _s array, at the
                            ' same index for each kept line.
                            Call Line_Analysis_IO(wrkstring, csv_str, csv_n)
                            Select Case i
                                Case 0
                                    koz_gir_f(data_n) = csv_str(0)
                                    koz_gir_s(data_n) = csv_str(2)
                                Case 1
                                    koz_col_f(data_n) = csv_str(0)
                                    koz_col_s(data_n) = csv_str(2)
                            End Select
                        Loop
                    End If
                    FileClose(1)
                End If
            End If

        Next i
        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        ' Indexing cell (0, 0) needs at least one column and one row already in the grid after the
        ' setup calls above.
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub
End Class
