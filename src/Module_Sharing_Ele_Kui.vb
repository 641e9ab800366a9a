''' <summary>
''' Holds the attributes of one pile element in shared module-level strings and moves them through
''' per-member temporary files named "Kui_Ele_" plus Set_Ident_Code of the member code, in the Temp
''' folder under Data_Dir. Kui_Ele_Development splits a combined input file into one such file per
''' member. Kui_Ele_Put writes the current field values to a member's file. Kui_Ele_Get clears the
''' fields and reloads them from that file. Each line has the form member code, Ele_k, tag, then
''' values joined by Ele_k, and the value order written by Put must match the array indices read by
''' Get.
''' </summary>
Module Module_Sharing_Ele_Kui
    ''' <summary>
    ''' Kui_Ele_Clr does not reset this field, so it keeps its old value until Kui_Ele_Get or a
    ''' caller assigns it.
    ''' </summary>
    Public Kui_Bfu As String			'部材区分
    Public Kui_Sfu As String			'作図符号
    Public Kui_Ktyp As String			'クイ型式
    Public Kui_kku As String			'単位
    Public Kui_kkc As String			'クイ径
    Public Kui_kkd As String			'板厚

    Public Kui_kkf As String			'翼付間隔
    Public Kui_kkh As String			'翼付設置設定

    Public Kui_klu As String			'単位
    Public Kui_klf As String			'杭長さ

    Public Kui_kkk As String			'単位
    Public Kui_kkt As String			'径
    Public Kui_kkl As String			'長さ

    Public Kui_akk As String        'アンカー径
    Public Kui_akn As String        'アンカー本数

    Public Kui_bnu As String          '単位
    Public Kui_bku As String          '径
    Public Kui_bnc As String          'Ｂ１本数
    Public Kui_bkc As String          'Ｂ１径
    Public Kui_bnd As String          'Ｂ２本数
    Public Kui_bkd As String          'Ｂ２径

    Public Kui_hku As String          '単位
    Public Kui_hpu As String          'ピッチ
    Public Kui_hkc As String          '径１
    Public Kui_hpc As String          'ピッチ
    Public Kui_hkd As String          '径２
    Public Kui_hpd As String          'ピッチ

    Public Kui_Ele_Lst_path As String = "Kui_Ele_Lst.dat"

    Public Sub Kui_Ele_Clr()
        Kui_Sfu = ""
        Kui_Ktyp = ""
        Kui_kku = ""
        Kui_kkc = ""
        Kui_kkd = ""
        Kui_kkf = ""
        Kui_kkh = ""
        Kui_klu = ""
        Kui_klf = ""
        Kui_kkk = ""
        Kui_kkt = ""
        Kui_kkl = ""
        Kui_akk = ""
        Kui_akn = ""
        Kui_bnu = ""
        Kui_bku = ""
        Kui_bnc = ""
        Kui_bkc = ""
        Kui_bnd = ""
        Kui_bkd = ""
        Kui_hku = ""
        Kui_hpu = ""
        Kui_hkc = ""
        Kui_hpc = ""
        Kui_hkd = ""
        Kui_hpd = ""
    End Sub

    Public Sub Kui_Ele_Development(ByVal In_path As String)
        Dim Wk_Buf As String
        Dim In_Code As String
        Dim Wk_Bfu1 As String
        Dim Out_Path As String

        ' Does nothing if the file is missing or empty, so no temporary files are created or
        ' overwritten.
        If Len(Dir(In_path, vbNormal)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input)
                Try
                In_Code = ""
                Wk_Bfu1 = ""

                Do Until EOF(11)
                    Wk_Buf = LineInput(11)

                    ' Lines without the separator are skipped. In_Code is the text before the
                    ' first separator, for example "P1" from "P1" & Ele_k & "部材符号".
                    If InStr(1, Wk_Buf, Ele_k) <> 0 Then
                        In_Code = Mid(Wk_Buf, 1, InStr(1, Wk_Buf, Ele_k) - 1)


                        If Len(Trim(In_Code)) > 0 Then
                            ' A line containing "部材符号" anywhere starts a new member. The previous
                            ' member's output is closed, and a new file keyed by this code is
                            ' opened in output mode, which replaces any earlier file with that
                            ' name.
                            If InStr(1, Wk_Buf, "部材符号") <> 0 Then
                                If Wk_Bfu1.Length > 0 Then
                                    ' OpenしているFileを閉じる
                                    FileClose(101)
                                End If
                                Wk_Bfu1 = In_Code
                                Out_Path = Data_Dir & "\Temp\Kui_Ele_" & Set_Ident_Code(Wk_Bfu1) & ".tmp"
                                FileOpen(101, Out_Path, OpenMode.Output)
                                PrintLine(101, Wk_Buf)
                            Else
                                ' Other lines are copied only when their code matches the member
                                ' currently open. Lines that come before the first header line, or
                                ' that carry another code, are dropped.
                                If In_Code = Wk_Bfu1 Then
                                    PrintLine(101, Wk_Buf)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Runs on normal completion and after an exception, so both file numbers are
                ' released for the other routines, which reuse 11 and 101.
                FileClose(101)
                FileClose(11)
                End Try
            End If
        End If
    End Sub

    Public Sub Kui_Ele_Put(ByVal In_fug As String)
        Dim Wk_Buf As String
        Dim Wk_Bfu As String
        Dim Out_Path As String

        ' The file name comes from In_fug, but each line's code prefix comes from Kui_Bfu, so the
        ' two should match for Kui_Ele_Get to restore the code.
        If Len(In_fug) <= 0 Then Exit Sub
        Wk_Bfu = Trim(Kui_Bfu) & Ele_k
        Wk_Buf = ""
        Out_Path = Data_Dir & "\Temp\Kui_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
        FileOpen(11, Out_Path, OpenMode.Output)

        ' The header line has only code and tag. When it is read back, Kui_Ele_Get takes Kui_Bfu
        ' from field 0 of this line.
        Wk_Buf = Wk_Bfu & "部材符号"
        PrintLine(11, Wk_Buf)
        Wk_Buf = Wk_Bfu & "作図符号" & Ele_k & Kui_Sfu
        PrintLine(11, Wk_Buf)
        Wk_Buf = Wk_Bfu & "タイプ" & Ele_k & Kui_Ktyp
        PrintLine(11, Wk_Buf)

        ' The value order here defines the indices 2 to 6 that Kui_Ele_Get reads for "杭形状".
        ' Reordering in one place requires the same change in the other.
        Wk_Buf = Wk_Bfu & "杭形状" & Ele_k & Kui_kku & Ele_k & Kui_kkc & Ele_k & Kui_kkd & Ele_k & Kui_kkf & Ele_k & Kui_kkh
        PrintLine(11, Wk_Buf)
        Wk_Buf = Wk_Bfu & "杭長さ" & Ele_k & Kui_klu & Ele_k & Kui_klf
        PrintLine(11, Wk_Buf)
        Wk_Buf = Wk_Bfu & "鋼管巻" & Ele_k & Kui_kkk & Ele_k & Kui_kkt & Ele_k & Kui_kkl
        PrintLine(11, Wk_Buf)

        Wk_Buf = Wk_Bfu & "アンカー" & Ele_k & Kui_akk & Ele_k & Kui_akn
        PrintLine(11, Wk_Buf)

        Wk_Buf = Wk_Bfu & "主筋" & Ele_k & Kui_bnu & Ele_k & Kui_bku & Ele_k & Kui_bnc & Ele_k & Kui_bkc & Ele_k & Kui_bnd & Ele_k & Kui_bkd
        PrintLine(11, Wk_Buf)
        Wk_Buf = Wk_Bfu & "HOOP" & Ele_k & Kui_hku & Ele_k & Kui_hpu & Ele_k & Kui_hkc & Ele_k & Kui_hpc & Ele_k & Kui_hkd & Ele_k & Kui_hpd
        PrintLine(11, Wk_Buf)

        FileClose(11)
    End Sub

    Public Sub Kui_Ele_Get(ByVal In_Bfu As String)
        Dim Wk_Buf As String
        Dim Path As String
        Dim Ary_max As Short = 10
        Dim Ary_Out(Ary_max) As Object
        Dim Wk_Buf1 As String

        ' Clearing first means every early exit below leaves the fields blank rather than holding
        ' the previous member's values.
        Call Kui_Ele_Clr()
        If Len(Trim(In_Bfu)) <= 0 Then Exit Sub
        Path = Data_Dir & "\Temp\Kui_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(Path, vbNormal)) <= 0 Then Exit Sub
        If FileLen(Path) <= 0 Then Exit Sub

        FileOpen(101, Path, OpenMode.Input)
        Wk_Buf = ""
        Wk_Buf1 = ""

        ' Kui_Bfu is preset so that it is still set if the file has no "部材符号" line.
        Kui_Bfu = In_Bfu

        Do Until EOF(101)
            Wk_Buf = LineInput(101)
            ' A fresh array for each line keeps values from a longer previous line from leaking
            ' into a shorter one.
            ReDim Ary_Out(Ary_max)
            Call Line_Analysis_IO(Wk_Buf, Ary_Out, Ary_max)

            ' Field 1 is the tag written by Kui_Ele_Put. Lines with an unrecognised tag match no
            ' case and are ignored.
            Wk_Buf1 = Ary_Out(1)

            Select Case Wk_Buf1

                Case "部材符号"
                    Kui_Bfu = Ary_Out(0)

                Case "作図符号"
                    Kui_Sfu = Ary_Out(2)

                Case "タイプ"
                    Kui_Ktyp = Ary_Out(2)
                Case "杭形状"
                    Kui_kku = Ary_Out(2)
                    Kui_kkc = Ary_Out(3)
                    Kui_kkd = Ary_Out(4)
                    Kui_kkf = Ary_Out(5)
                    Kui_kkh = Ary_Out(6)

                Case "杭長さ"
                    Kui_klu = Ary_Out(2)
                    Kui_klf = Ary_Out(3)

                Case "鋼管巻"
                    Kui_kkk = Ary_Out(2)
                    Kui_kkt = Ary_Out(3)
                    Kui_kkl = Ary_Out(4)

                Case "アンカー"
                    Kui_akk = Ary_Out(2)
                    Kui_akn = Ary_Out(3)

                Case "主筋"
                    Kui_bnu = Ary_Out(2)
                    Kui_bku = Ary_Out(3)
                    Kui_bnc = Ary_Out(4)
                    Kui_bkc = Ary_Out(5)
                    Kui_bnd = Ary_Out(6)
                    Kui_bkd = Ary_Out(7)

                Case "HOOP"
                    Kui_hku = Ary_Out(2)
                    Kui_hpu = Ary_Out(3)
                    Kui_hkc = Ary_Out(4)
                    Kui_hpc = Ary_Out(5)
                    Kui_hkd = Ary_Out(6)
                    Kui_hpd = Ary_Out(7)
            End Select
        Loop
        ' File number 101 is the same one Kui_Ele_Development uses for output, so the two routines
        ' must not run at the same time.
        FileClose(101)

    End Sub
End Module
