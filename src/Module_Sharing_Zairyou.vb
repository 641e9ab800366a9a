' Provides shared lookups for steel material data, reading comma-split master text files through
' Line_Analysis_IO and returning results through ByRef parameters. Two routines find a unit weight
' by matching a record's first field inside the given strings. Get_Kouzai_ton picks a master file
' by section name and matches a member size. The others map a section name to a material grade, or
' a thickness to a standard filler plate size. Master_Dir, Data_Dir, mas_koz_name, mas_koz_file,
' mas_koz_n and Sels_wei_tan must be set before these run.
Option Strict Off
Option Explicit On
Module Module_Sharing_Zairyou
    Public Sub Get_mas_Bar_Wei(ByVal In_kou As String, ByVal In_tek As String, ByVal In_tan As String, ByRef wei As String)
        Dim col_len As Short
        Dim master_file As String
        Dim rec_line As String
        Dim out_line() As Object
        '
        master_file = Master_Dir & "\mas_Bar_Kei.dat"
        ' A missing or zero-length file leaves wei unchanged, so the caller's value stands. File
        ' number 101 is fixed, so this must not run while that number is already open.
        If Len(Dir(master_file)) > 0 Then
            If FileLen(master_file) > 0 Then
                'ﾌｧｲﾙｵｰﾌﾟﾝ
                FileOpen(101, master_file, OpenMode.Input)
                'ﾃﾞｰﾀの取得
                col_len = 20
                ReDim out_line(col_len)
                rec_line = ""
                Do Until EOF(101)
                    rec_line = LineInput(101)
                    If Len(Trim(rec_line)) > 0 Then
                        ' Re-dimensioning before each parse clears the fields of the previous
                        ' record, so a short line cannot keep stale values.
                        ReDim out_line(col_len)
                        Call Line_Analysis_IO(rec_line, out_line, col_len)
                        ' A record matches when its first field appears anywhere inside either the
                        ' section name or the specification text, not only when it is equal to one
                        ' of them. The first matching record wins.
                        If InStr(1, In_kou, out_line(0)) Or InStr(1, In_tek, out_line(0)) Then
                            ' The unit is uppercased, then widened to full-width, so "t", "T" and
                            ' the full-width forms all compare equal. For example, field 5 "7850"
                            ' with unit "t" gives wei "7.85".
                            If StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide) = "Ｔ" Then
                                wei = CStr(Val(out_line(5)) / 1000.0#)
                            ElseIf StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide) = "ＫＧ" Then
                                wei = CStr(Val(out_line(5)))
                            End If
                            ' The loop ends on the first match even when the unit is neither T nor
                            ' KG, and in that case wei is left unchanged.
                            Exit Do
                        End If
                    End If
                Loop
                ' ﾌｧｲﾙｸﾛｰｽﾞ
                FileClose(101)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same record layout, matching and unit rules as Get_mas_Bar_Wei, and also uses file
    ''' number 101.
    ''' </summary>
    Public Sub Get_mas_Koz_Wei(ByVal In_kou As String, ByVal In_tek As String, ByVal In_tan As String, ByRef wei As String)
        Dim col_len As Short
        Dim master_file As String
        Dim rec_line As String
        Dim out_line() As Object
        '
        master_file = Master_Dir & "\"
        If Len(Dir(master_file)) > 0 Then
            If FileLen(master_file) > 0 Then
                'ﾌｧｲﾙｵｰﾌﾟﾝ
                FileOpen(101, master_file, OpenMode.Input)
                'ﾃﾞｰﾀの取得
                col_len = 20
                ReDim out_line(col_len)
                rec_line = ""
                Do Until EOF(101)
                    rec_line = LineInput(101)
                    If Len(Trim(rec_line)) > 0 Then
                        ReDim out_line(col_len)
                        Call Line_Analysis_IO(rec_line, out_line, col_len)
                        If InStr(1, In_kou, out_line(0)) Or InStr(1, In_tek, out_line(0)) Then
                            If StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide) = "Ｔ" Then
                                wei = CStr(Val(out_line(5)) / 1000.0#)
                            ElseIf StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide) = "ＫＧ" Then
                                wei = CStr(Val(out_line(5)))
                            End If
                            Exit Do
                        End If
                    End If
                Loop
                ' ﾌｧｲﾙｸﾛｰｽﾞ
                FileClose(101)
            End If
        End If
    End Sub
    Public Sub Set_Zaisyu_s(ByVal In_syu As String, ByRef Zaisyu As String)
        If Len(Trim(In_syu)) < 0 Then Exit Sub
        ' A material already set by the caller is kept, so this only fills in a blank value.
        If Len(Trim(Zaisyu)) > 0 Then Exit Sub

        ' The order of checks matters. "軽量形鋼" contains "形鋼" and "角形鋼管" contains "鋼管", so the more
        ' specific names are tested first. "角形鋼管" therefore gives Steel_box_zai, not
        ' Steel_pip_zai. A name matching none of the checks leaves Zaisyu unchanged.
        If InStr(1, In_syu, "軽量形鋼") <> 0 Then
            Zaisyu = Steel_kei_zai
        ElseIf InStr(1, In_syu, "角形鋼管") <> 0 Then
            Zaisyu = Steel_box_zai
        ElseIf InStr(1, In_syu, "鋼管") <> 0 Then
            Zaisyu = Steel_pip_zai
        ElseIf InStr(1, In_syu, "形鋼") <> 0 Then
            Zaisyu = Steel_kat_zai
        ElseIf InStr(1, In_syu, "鋼板") <> 0 Then
            Zaisyu = Steel_pl_zai
        ElseIf InStr(1, In_syu, "HTB") <> 0 Then
            Zaisyu = Steel_htb_zai
        ElseIf InStr(1, In_syu, "ｱﾝｶｰﾎﾞﾙﾄ") <> 0 Then
            Zaisyu = Steel_ank_zai
        End If
    End Sub
    Public Sub Get_Kouzai_ton(ByVal In_master As String, ByVal In_menber As String, ByVal In_zai As String, ByRef tan_wei As Double)

        Dim i As Short
        Dim Master_file As String
        Dim col_len As Short
        Dim rec_line As String
        Dim out_line() As Object
        Dim co_flg As Integer

        If Len(Trim(In_master)) = 0 Or Len(Trim(In_menber)) = 0 Then
            tan_wei = 0.0#
            Exit Sub
        End If

        Master_file = ""
        ' The bound is inclusive, so mas_koz_n is the last valid index. When no name is equal,
        ' Master_file stays blank and the result is 0.
        For i = 0 To mas_koz_n
            If In_master = mas_koz_name(i) Then
                Master_file = Data_Dir & "\" & mas_koz_file(i)
                Exit For
            End If
        Next

        ' Reset before reading, so a missing file or a member with no match returns 0 rather than
        ' the caller's value.
        tan_wei = 0.0#
        If Len(Trim(Master_file)) > 0 Then
            If Len(Dir(Master_file)) > 0 Then
                If FileLen(Master_file) > 0 Then
                    'ﾌｧｲﾙｵｰﾌﾟﾝ
                    FileOpen(201, Master_file, OpenMode.Input)
                    'ﾃﾞｰﾀの取得
                    col_len = 30
                    ReDim out_line(col_len)
                    rec_line = ""
                    co_flg = 0
                    Do Until EOF(201)
                        rec_line = LineInput(201)
                        ReDim out_line(col_len)
                        Call Line_Analysis_IO(rec_line, out_line, col_len)
                        ' Records with a blank first field are skipped. The member size in field 4
                        ' must be exactly equal to In_menber.
                        If Len(Trim(out_line(0))) > 0 Then
                            If In_menber = out_line(4) Then
                                If Sels_wei_tan = "kg" Then
                                    tan_wei = Val(out_line(7))
                                Else
                                    ' Any unit setting other than "kg" returns tonnes.
                                    tan_wei = Val(out_line(7)) / 1000.0#
                                End If
                                If In_master = "角形鋼管" Then
                                    ' Box tube rows can hold two weights as "a / b". Val reads
                                    ' only the leading number, so the default is the value before
                                    ' the slash. When the material contains "BCR", the value after
                                    ' it is used. For example, "9.73/10.1" with BCR325 gives 10.1
                                    ' kg or 0.0101 t.
                                    If InStr(1, out_line(7), "/") Then
                                        Dim s1 As String = Trim(Mid(out_line(7), 1, InStr(1, out_line(7), "/") - 1))
                                        Dim t1 As String = Trim(Mid(out_line(7), InStr(1, out_line(7), "/") + 1))
                                        If InStr(1, In_zai, "BCR") <> 0 Then
                                            If Sels_wei_tan = "kg" Then
                                                tan_wei = Val(t1)
                                            Else
                                                tan_wei = Val(t1) / 1000.0#
                                            End If
                                        End If
                                    End If
                                End If
                                Exit Do
                            End If
                        End If
                    Loop
                    ' ﾌｧｲﾙｸﾛｰｽﾞ
                    FileClose(201)
                End If
            End If
        End If

    End Sub

    Public Sub Set_Filler_plate(ByVal In_atu As String, ByRef ret_atu As String)
        If Len(Trim(In_atu)) = 0 Then Exit Sub
        ' With Option Strict Off, the string is converted to a number for each comparison. The
        ' thresholds fall between neighbouring standard thicknesses, so 3.5 gives "3.2" and 4.0
        ' gives "4.5". Values of 20.5 and above give "NG", and a blank input leaves ret_atu
        ' unchanged.
        If In_atu < 1.4 Then
            ret_atu = "1.2"
        ElseIf In_atu < 2.0 Then
            ret_atu = "1.6"
        ElseIf In_atu < 2.8 Then
            ret_atu = "2.3"
        ElseIf In_atu < 3.9 Then
            ret_atu = "3.2"
        ElseIf In_atu < 5.3 Then
            ret_atu = "4.5"
        ElseIf In_atu < 7.5 Then
            ret_atu = "6"
        ElseIf In_atu < 10.5 Then
            ret_atu = "9"
        ElseIf In_atu < 14.0 Then
            ret_atu = "12"
        ElseIf In_atu < 17.5 Then
            ret_atu = "16"
        ElseIf In_atu < 20.5 Then
            ret_atu = "19"
        Else
            ret_atu = "NG"
        End If
    End Sub
End Module
