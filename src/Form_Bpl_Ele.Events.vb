' Builds a base plate element list from files under Data_Dir and fills the form's combo boxes and
' shared name arrays when it loads. On load, keyword-tagged lines from the list file are grouped
' into items, then master, bolt and "else" names are read with a count-then-fill pass over each
' file. On close, the handler calls Put_data(0) and clears the temp files. It then appends any 既製品
' entries from the list that mas_koz_Else.dat lacks, going through a work file. Connection_Data
' rebuilds the list file from the per-item temp files. Menu_Rock_On in the load handler is paired
' with Menu_Rock_Off at the end of the close handler.
Partial Public Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form

    Private Sub Form_Ele_Bpl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off     'IMEオフ固定

        Menu_Rock_On()

        ' Both paths are form-level fields, so the close handler and Connection_Data reuse them
        ' after load has set them.
        Data_path_Lst = Data_Dir & "\" & Bpl_Ele_Lst_path
        Data_path_Col_Lst = Data_Dir & "\" & Col_Ele_Lst_path
        ' En holds indexes 0 to 30, so Line_Analysis_IO can fill up to 31 fields per line.
        Dim En_Max As Short = 30
        Dim En(En_Max) As Object
        Dim Line_Data As String = ""


        ' Dir returns an empty string when nothing matches, so a missing or zero-length list file
        ' skips parsing but still runs the development calls below.
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                FileOpen(1, Data_path_Lst, OpenMode.Input)

                Dim m_no As String = ""
                Dim m_std As String = ""
                Dim syu As String = ""
                Dim master As String = ""
                Dim zok As String = ""
                ' Member state is kept across lines: m_no, master, zok, syu and m_std keep their
                ' last values until a later line of the same kind replaces them, and only a
                ' BPLｻｲｽﾞ line emits an item.
                While Not EOF(1)
                    Line_Data = LineInput(1)
                    If InStr(1, Line_Data, "部材符号") <> 0 Then
                        ' Each matched line gets a fresh En, so fields missing from a short line
                        ' are Nothing rather than values left from the previous line.
                        ReDim En(En_Max)
                        Line_Analysis_IO(Line_Data, En, En_Max)
                        m_no = En(2)
                    End If
                    If InStr(1, Line_Data, "母材") <> 0 Then
                        ReDim En(En_Max)
                        Line_Analysis_IO(Line_Data, En, En_Max)
                        master = En(3)
                        zok = En(4)
                    End If
                    If InStr(1, Line_Data, "既製品") <> 0 Then
                        ReDim En(En_Max)
                        Line_Analysis_IO(Line_Data, En, En_Max)
                        syu = En(2)
                        m_std = En(3)
                    End If

                    ' One item is added per size line, using whatever tag values were last seen.
                    ' For example, 部材符号, 母材, 既製品 and BPLｻｲｽﾞ lines for a member give one entry; if
                    ' the next member has no 母材 line, it reuses the earlier master and zok.
                    If InStr(1, Line_Data, "BPLｻｲｽﾞ") <> 0 Then
                        ReDim En(En_Max)
                        Line_Analysis_IO(Line_Data, En, En_Max)
                        Dim kou1 As String = En(2)
                        Dim kou2 As String = En(3)
                        Dim kou3 As String = En(4)
                        Dim flag As String = "New"
                        List_no_Up(m_no, kou1, kou2, kou3, syu, m_std, master, zok, flag)
                        En(4) = kou3
                        En(3) = kou2
                        En(2) = kou1
                    End If

                End While

                FileClose(1)
            End If

        End If

        Call Bpl_Ele_Development(Data_path_Lst)

        Call Get_Col_Lst_Count()

        Call Col_Ele_Development(Data_path_Col_Lst)

        Combo_bpl_syu.Items.Add("在来工法")
        Combo_bpl_syu.Items.Add("既製品")

        Dim Data_riyou_Dir As String

        Data_riyou_Dir = ""
        Call Set_SKutai_master(Data_riyou_Dir)

        Dim i As Short

        Combo_master.Items.Clear()
        ' mas_koz_n is used as the upper index, so the loop adds mas_koz_n + 1 names.
        For i = 0 To mas_koz_n
            Combo_master.Items.Add(mas_koz_name(i))
        Next i

        ' Both bolt arrays start as single empty slots, so they exist even when the bolt file is
        ' missing or empty.
        ank_Bolt_n = 0
        ReDim ank_Bolt_nam(ank_Bolt_n)
        std_Bolt_n = 0
        ReDim std_Bolt_nam(std_Bolt_n)


        Dim Data_path As String
        Data_path = Data_Dir & "\mas_koz_Bolt.dat"

        ' The bolt file is read twice: the first pass counts matches to size the arrays, and
        ' Seek(201, 1) rewinds it for the second pass that fills them.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then

                Line_Data = ""


                FileOpen(201, Data_path, OpenMode.Input)

                While Not EOF(201)


                    Line_Data = LineInput(201)
                    ReDim En(En_Max)
                    Line_Analysis_IO(Line_Data, En, En_Max)
                    ' A substring match on field 2 decides the kind of bolt; the fill pass below
                    ' uses ElseIf, so a line matching both keywords is counted for both but stored
                    ' only as an anchor bolt.
                    If InStr(1, En(2), "ｱﾝｶｰﾎﾞﾙﾄ") <> 0 Then
                        ank_Bolt_n += 1
                    End If
                    If InStr(1, En(2), "ｽﾀｯﾄﾞﾎﾞﾙﾄ") <> 0 Then
                        std_Bolt_n += 1
                    End If

                End While

                ' Counts become upper bounds. For example, 3 anchor lines give ank_Bolt_n = 2 and
                ' indexes 0 to 2; with no matches the value stays 0, leaving one empty slot.
                If ank_Bolt_n > 0 Then
                    ank_Bolt_n -= 1
                End If
                If std_Bolt_n > 0 Then
                    std_Bolt_n -= 1
                End If

                ReDim ank_Bolt_nam(ank_Bolt_n)
                ReDim std_Bolt_nam(std_Bolt_n)

                Seek(201, 1)
                Dim an As Short = 0
                Dim st As Short = 0
                While Not EOF(201)
                    Line_Data = LineInput(201)
                    ReDim En(En_Max)
                    Line_Analysis_IO(Line_Data, En, En_Max)
                    If InStr(1, En(2), "ｱﾝｶｰﾎﾞﾙﾄ") <> 0 Then
                        ank_Bolt_nam(an) = En(4)
                        an += 1
                    ElseIf InStr(1, En(2), "ｽﾀｯﾄﾞﾎﾞﾙﾄ") <> 0 Then
                        ' Stud bolt entries join fields 2, 4, 5 and 6 with "___", while anchor
                        ' bolts keep only field 4.
                        std_Bolt_nam(st) = En(2) & "___" & En(4) & "___" & En(5) & "___" & En(6)
                        st += 1
                    End If

                End While

                FileClose(201)

            End If
        End If

        ' The else arrays are reset to one slot, in the same way as the bolt arrays, before the
        ' optional file read.
        else_n = 0
        ReDim else_nam(else_n)
        ReDim else_zok(else_n)

        Data_path = Data_Dir & "\mas_koz_Else.dat"

        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then

                Line_Data = ""


                Dim jj As Integer

                jj = 0

                FileOpen(201, Data_path, OpenMode.Input)

                While Not EOF(201)


                    Line_Data = LineInput(201)
                    ReDim En(En_Max)
                    Line_Analysis_IO(Line_Data, En, En_Max)

                    ' Only lines with a non-blank field 1 are counted, and the fill pass uses the
                    ' same test, so the array size and the number of stored entries agree.
                    If Len(Trim(En(1))) > 0 Then
                        jj = jj + 1
                    End If

                End While

                ' jj is a count and becomes the upper bound; with no qualifying lines, else_n
                ' stays 0.
                If jj > 0 Then
                    else_n = jj - 1
                End If

                ReDim else_nam(else_n)
                ReDim else_zok(else_n)


                Seek(201, 1)
                Dim an As Short = 0
                While Not EOF(201)
                    Line_Data = LineInput(201)
                    ReDim En(En_Max)
                    Line_Analysis_IO(Line_Data, En, En_Max)

                    If Len(Trim(En(1))) > 0 Then
                        ' The name uses the same "___" layout as the stud bolts, and else_zok
                        ' takes field 10 of the same line at the same index.
                        else_nam(an) = En(2) & "___" & En(4) & "___" & En(5) & "___" & En(6)
                        else_zok(an) = En(10)
                        an += 1
                    End If


                End While

                FileClose(201)

            End If
        End If


    End Sub

    ''' <summary>
    ''' Teardown runs in this order: Put_data(0), then removal of temp files, then the update of the
    ''' else master from ready-made list entries.
    ''' </summary>
    Private Sub Form_Ele_Bpl_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        Call Put_data(0)

        Dim Del_path As String
        ' Kill accepts a wildcard and raises an error when nothing matches, so Dir is checked
        ' first; this also removes Bpl_Ele_Work.tmp left by Connection_Data.
        Del_path = Data_Dir & "\Temp\Col_Ele_*.tmp"
        If Len(Dir(Del_path)) > 0 Then
            Kill(Del_path)
        End If

        Del_path = Data_Dir & "\Temp\Bpl_Ele_*.tmp"
        If Len(Dir(Del_path)) > 0 Then
            Kill(Del_path)
        End If

        Dim Line_Data As String

        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then

                FileOpen(101, Data_path_Lst, OpenMode.Input)

                Line_Data = ""
                Dim kmax As Integer = 0
                Dim En_Max As Short = 30
                Dim En(En_Max) As Object
                Dim k As Integer
                Dim k_else As Integer

                Dim Form_Type As String()
                Dim Kou1 As String()
                Dim Kou2 As String()

                ' The first pass counts only non-blank lines whose field 1 is exactly 既製品, to size
                ' the arrays for the second pass.
                While Not EOF(101)
                    Line_Data = LineInput(101)

                    If Len(Trim(Line_Data)) <= 0 Then
                        Continue While      'データ無し
                    End If

                    Call Line_Analysis_IO(Line_Data, En, En_Max)
                    If En(1) = "既製品" Then
                        kmax += 1
                    End If
                End While

                ' With no ready-made entries, the file is closed and mas_koz_Else.dat is left
                ' untouched.
                If kmax <= 0 Then
                    FileClose(101)
                Else

                    ReDim Form_Type(kmax)
                    ReDim Kou1(kmax)
                    ReDim Kou2(kmax)

                    k = 0
                    Seek(101, 1)
                    While Not EOF(101)
                        Line_Data = LineInput(101)

                        If Len(Trim(Line_Data)) <= 0 Then
                            Continue While      'データ無し
                        End If

                        Call Line_Analysis_IO(Line_Data, En, En_Max)
                        If En(1) = "既製品" Then
                            Form_Type(k) = En(2)
                            Kou1(k) = En(3)
                            Kou2(k) = En(4)
                            k += 1
                        End If
                    End While

                    FileClose(101)


                    Dim Data_Else_Path As String
                    Data_Else_Path = Data_Dir & "\mas_koz_Else.dat"

                    If Len(Dir(Data_Else_Path)) > 0 Then
                        If FileLen(Data_Else_Path) > 0 Then

                            FileOpen(101, Data_Else_Path, OpenMode.Input)

                            Line_Data = ""
                            ' kmax is reused here to count the non-blank lines of the else file.
                            kmax = 0
                            While Not EOF(101)
                                Line_Data = LineInput(101)

                                If Len(Trim(Line_Data)) <= 0 Then
                                    Continue While      'データ無し
                                End If
                                kmax += 1
                            End While

                            ' Each array has kmax + 1 slots, one more than the stored lines, so
                            ' the searches below running j to k_else also visit an unfilled slot
                            ' holding Nothing.
                            Dim k0(kmax) As String
                            Dim k1(kmax) As String
                            Dim k2(kmax) As String
                            Dim k3(kmax) As String
                            Dim k4(kmax) As String
                            Dim k5(kmax) As String
                            Dim k6(kmax) As String
                            Dim k7(kmax) As String
                            Dim k8(kmax) As String
                            Dim k9(kmax) As String
                            Dim k10(kmax) As String
                            Dim k11(kmax) As String

                            Seek(101, 1)
                            k_else = 0
                            While Not EOF(101)
                                Line_Data = LineInput(101)

                                If Len(Trim(Line_Data)) <= 0 Then
                                    Continue While      'データ無し
                                End If

                                Call Line_Analysis_IO(Line_Data, En, En_Max)

                                k0(k_else) = En(0)
                                k1(k_else) = En(1)
                                k2(k_else) = En(2)
                                k3(k_else) = En(3)
                                k4(k_else) = En(4)
                                k5(k_else) = En(5)
                                k6(k_else) = En(6)
                                k7(k_else) = En(7)
                                k8(k_else) = En(8)
                                k9(k_else) = En(9)
                                k10(k_else) = En(10)
                                k11(k_else) = En(11)
                                k_else += 1
                            End While


                            Dim kou1_work(k) As String
                            Dim kou2_work(k) As String
                            Dim kou3_work(k) As String
                            Dim kc_work(k) As String

                            Dim kmax_work As Integer

                            Dim i, j As Integer


                            kmax_work = 0
                            ' First filter: keep each list entry that has no matching else line. A
                            ' match needs type = field 2, Kou1 = field 4, Kou2 = field 5 and unit
                            ' "か所" = field 6.
                            For i = 0 To k - 1
                                If Len(Trim(Form_Type(i))) <= 0 Then
                                    Continue For
                                End If

                                Dim bfg As Boolean

                                bfg = False

                                For j = 0 To k_else
                                    ' For example, Form_Type "A", Kou1 "B", Kou2 "C" is skipped
                                    ' only if some else line has A, B, C and か所 in fields 2, 4, 5
                                    ' and 6.
                                    If Trim(Form_Type(i)) = k2(j) And Trim(Kou1(i)) = k4(j) And _
                                        Trim(Kou2(i)) = k5(j) And "か所" = k6(j) Then
                                        bfg = True
                                        Exit For
                                    End If
                                Next j

                                If bfg = False Then
                                    kou1_work(kmax_work) = Trim(Form_Type(i))
                                    kou2_work(kmax_work) = Trim(Kou1(i))
                                    kou3_work(kmax_work) = Trim(Kou2(i))
                                    kc_work(kmax_work) = "か所"
                                    kmax_work += 1
                                End If
                            Next i

                            Dim kmax_work2 As Integer = 0
                            Dim K10_work2(kmax_work) As String
                            Dim K11_work2(kmax_work) As String
                            Dim K12_work2(kmax_work) As String
                            Dim kc_work2(kmax_work) As String

                            ' Second filter: drops repeats among the new entries themselves.
                            ' Unfilled K*_work2 slots are Nothing and trim to "", so they never
                            ' match a non-empty type; two identical new entries therefore produce
                            ' one output row.
                            For i = 0 To kmax_work - 1
                                If Len(Trim(kou1_work(i))) <= 0 Then
                                    Continue For
                                End If

                                Dim bfg As Boolean

                                bfg = False

                                For j = 0 To kmax_work
                                    If Trim(K10_work2(j)) = kou1_work(i) And Trim(K11_work2(j)) = kou2_work(i) And _
                                         Trim(K12_work2(j)) = kou3_work(i) And kc_work2(j) = kc_work(i) Then
                                        bfg = True
                                        Exit For
                                    End If
                                Next j

                                If bfg = False Then
                                    K10_work2(kmax_work2) = Trim(kou1_work(i))
                                    K11_work2(kmax_work2) = Trim(kou2_work(i))
                                    K12_work2(kmax_work2) = Trim(kou3_work(i))
                                    kc_work2(kmax_work2) = "か所"
                                    kmax_work2 += 1
                                End If
                            Next i

                            ' A single tonnage row (鉄骨加工組立 / 既製品柱脚 / unit "t") is added if the
                            ' else file lacks one. It goes at index kmax_work2, which always
                            ' exists because the arrays hold kmax_work + 1 slots and kmax_work2
                            ' never exceeds kmax_work.
                            Dim mojiretu_flag As Boolean = False

                            For j = 0 To k_else
                                If "鉄骨加工組立" = k2(j) And "既製品柱脚" = k4(j) And "t" = k6(j) Then
                                    mojiretu_flag = True
                                    Exit For
                                End If
                            Next j
                            If mojiretu_flag = False Then
                                K10_work2(kmax_work2) = "鉄骨加工組立"
                                K11_work2(kmax_work2) = "既製品柱脚"
                                K12_work2(kmax_work2) = ""
                                kc_work2(kmax_work2) = "t"
                            End If

                            ' The else file is rebuilt through a work file: existing lines are
                            ' copied unchanged after rewinding handle 101, and then the new rows
                            ' are appended.
                            Dim wfile As String = Data_Dir & "\mas_koz_Else.wrk"

                            If kmax_work >= 0 Then

                                FileOpen(201, wfile, OpenMode.Output)

                                Seek(101, 1)

                                While Not EOF(101)
                                    Line_Data = LineInput(101)
                                    PrintLine(201, Line_Data)
                                End While

                                ' The loop runs to kmax_work2 inclusive so it reaches the tonnage
                                ' row; empty slots are skipped by the type check.
                                For j = 0 To kmax_work2
                                    If Len(Trim(K10_work2(j))) > 0 Then
                                        ' Field order matches the indexes compared above: 0 その他, 1
                                        ' 鉄骨, 2 type, 3 empty, 4 Kou1, 5 Kou2, 6 unit, assuming
                                        ' Ele_k is the separator Line_Analysis_IO splits on. The
                                        ' tail uses literal "|" characters.
                                        Dim oString As String = "その他" & Ele_k & "鉄骨" & Ele_k & K10_work2(j) & Ele_k & Ele_k
                                        oString &= K11_work2(j) & Ele_k & K12_work2(j) & Ele_k & kc_work2(j) & "||||既製品柱脚" & "|"
                                        PrintLine(201, oString)
                                    End If

                                Next j

                                FileClose(201)


                            End If

                            ' Handle 101 must be closed before FileCopy overwrites the file it was
                            ' reading.
                            FileClose(101)


                            ' The original is replaced only when the work file has content, and
                            ' the work file is deleted afterwards.
                            If Len(Dir(wfile)) > 0 Then
                                If FileLen(wfile) > 0 Then
                                    FileCopy(wfile, Data_Else_Path)
                                    Kill(wfile)
                                End If
                            End If

                        End If
                    End If

                End If

            End If
        End If

        ' Releases the state set by Menu_Rock_On in the load handler.
        Call Menu_Rock_Off()

    End Sub

    ''' <summary>
    ''' Merges the per-item temp files into one work file in List_no order, dropping blank lines,
    ''' then swaps it in as the list file.
    ''' </summary>
    Private Sub Connection_Data()

        Dim Line_Data As String
        Dim Data_path As String
        Dim Tmp_path As String

        Line_Data = ""


        Data_path = Data_Dir & "\Temp\Bpl_Ele_Work.tmp"
        FileOpen(11, Data_path, OpenMode.Output)

        Dim i, k As Integer

        For i = 0 To List_no.Items.Count - 1

            ' The first 10 characters of each list item identify it; Set_Ident_Code turns that key
            ' into the temp file name, and items with a blank key are skipped.
            Dim dummy_Str As String = Microsoft.VisualBasic.Left(List_no.Items(i), 10)

            If Len(Trim(dummy_Str)) <= 0 Then
                Continue For
            End If

            Tmp_path = Data_Dir & "\Temp\Bpl_Ele_" & Set_Ident_Code(dummy_Str) & ".tmp"


            ' Items without a temp file, or with an empty one, add nothing to the merged file.
            If Len(Dir(Tmp_path)) > 0 Then
                If FileLen(Tmp_path) > 0 Then

                    FileOpen(1, Tmp_path, OpenMode.Input)

                    While Not EOF(1)
                        Line_Data = LineInput(1)
                        If Len(Trim(Line_Data)) > 0 Then
                            PrintLine(11, Line_Data)
                        End If
                        k += 1
                    End While

                    FileClose(1)

                End If
            End If

        Next i

        FileClose(11)

        If Len(Dir(Data_path)) > 0 Then

            ' An empty merge result leaves the existing list file in place, unless the list is empty.
            If FileLen(Data_path) > 0 Or List_no.Items.Count = 0 Then

                Dim wfile As String

                ' wfile is the same path as Data_path; the old list file is deleted first because
                ' Rename raises an error when the target already exists.
                wfile = Data_Dir & "\Temp\Bpl_Ele_Work.tmp"

                If Len(Dir(Data_path_Lst)) > 0 Then
                    Kill(Data_path_Lst)
                End If

                Rename(wfile, Data_path_Lst)

            End If
        End If

    End Sub

End Class
