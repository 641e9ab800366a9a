' Keeps one foundation member's attributes as module-wide strings and moves them between those
' strings and per-member temporary files under Data_Dir\Temp. Fnd_Ele_Development splits a
' combined input file into one temp file per member code. Fnd_Ele_Get loads one such file into the
' shared fields, and Fnd_Ele_Put writes the fields back to a file of the same name. Every line in
' these files starts with the member code and a label joined by Ele_k, and the label decides which
' fields the remaining values go to. The shared fields are the only hand-off between these steps,
' so Put writes whatever Get last loaded or a caller last assigned.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module Module_Sharing_Ele_Fnd
	
	Public Fnd_Ele_Lst_path As String = "Fnd_Ele_Lst.dat"
    ''' <summary>
    ''' Member code used as the prefix of every line Fnd_Ele_Put writes. Fnd_Ele_Get sets it, and
    ''' Fnd_Ele_Clr leaves it untouched.
    ''' </summary>
    Public Fnd_Bfu As String
    Public Fnd_Sfu As String
    Public Fnd_Ktyp As String
    Public Fnd_dammy As String
    Public Fnd_k_n As String
    Public Fnd_knam As String
    Public Fnd_kku As String
    Public Fnd_kkd As String
    Public Fnd_kcv As String
    Public Fnd_Ftyp As String
    Public Fnd_kpx As String
    Public Fnd_kpy As String
    Public Fnd_kel As String
    Public Fnd_ker As String
    Public Fnd_ked As String
    Public Fnd_keu As String
    Public Fnd_flx As String
    Public Fnd_fly As String
    Public Fnd_fdk As String
    Public Fnd_fds As String
    Public Fnd_fdb As String
    Public Fnd_gll As String
    Public Fnd_fdf As String
    Public Fnd_bkx As String
    Public Fnd_bnx As String
    Public Fnd_bpx As String
    Public Fnd_bzx As String
    Public Fnd_bky As String
    Public Fnd_bny As String
    Public Fnd_bpy As String
    Public Fnd_bzy As String
    Public Fnd_hkx As String
    Public Fnd_hnx As String
    Public Fnd_hpx As String
    Public Fnd_hzx As String
    Public Fnd_hky As String
    Public Fnd_hny As String
    Public Fnd_hpy As String
    Public Fnd_hzy As String
    Public Fnd_hkz As String
    Public Fnd_hnz As String
    Public Fnd_hpz As String
    Public Fnd_hzz As String
    Public Fnd_btl As String
    Public Fnd_btr As String
    Public Fnd_btd As String
    Public Fnd_btu As String
    Public Fnd_Bhou As String
    Public Fnd_Cnam As String
    Public Fnd_cdx As String
    Public Fnd_cdy As String
    Public Fnd_cex As String
    Public Fnd_cey As String
    Public Fnd_c_h As String
    Public Fnd_Ctyp As String
    Public Fnd_Thop As String
    Public Fnd_Cig As String
    Public Fnd_stc As String
    Public Fnd_sai As String
    Public Fnd_dew As String
    Public Fnd_kai As String
    Public Fnd_Wrap As String
    Public Fnd_Fcon As String
    Public Fnd_Fwak As String
    Public Fnd_Ccon As String
    Public Fnd_Cwak As String
    Public Fnd_Rcon As String
    Public Fnd_Rwak As String
    Public Fnd_men As String
    Public Fnd_Check_men As String

    ''' <summary>
    ''' Resets every attribute field except Fnd_Bfu to an empty string, so values from a previously
    ''' loaded member cannot carry over to the next one. Fnd_Ele_Get calls it first, so a missing or
    ''' empty temp file leaves these fields blank.
    ''' </summary>
    Sub Fnd_Ele_Clr()
        Fnd_Sfu = ""
        Fnd_Ktyp = ""
        Fnd_dammy = ""
        Fnd_k_n = ""
        Fnd_knam = ""
        Fnd_kku = ""
        Fnd_kkd = ""
        Fnd_kcv = ""
        Fnd_Ftyp = ""
        Fnd_kpx = ""
        Fnd_kpy = ""
        Fnd_kel = ""
        Fnd_ker = ""
        Fnd_ked = ""
        Fnd_keu = ""
        Fnd_flx = ""
        Fnd_fly = ""
        Fnd_fdk = ""
        Fnd_fds = ""
        Fnd_fdb = ""
        Fnd_gll = ""
        Fnd_fdf = ""
        Fnd_bkx = ""
        Fnd_bnx = ""
        Fnd_bpx = ""
        Fnd_bzx = ""
        Fnd_bky = ""
        Fnd_bny = ""
        Fnd_bpy = ""
        Fnd_bzy = ""
        Fnd_hkx = ""
        Fnd_hnx = ""
        Fnd_hpx = ""
        Fnd_hzx = ""
        Fnd_hky = ""
        Fnd_hny = ""
        Fnd_hpy = ""
        Fnd_hzy = ""
        Fnd_hkz = ""
        Fnd_hnz = ""
        Fnd_hpz = ""
        Fnd_hzz = ""
        Fnd_btl = ""
        Fnd_btr = ""
        Fnd_btd = ""
        Fnd_btu = ""
        Fnd_Bhou = ""
        Fnd_Cnam = ""
        Fnd_cdx = ""
        Fnd_cdy = ""
        Fnd_cex = ""
        Fnd_cey = ""
        Fnd_c_h = ""
        Fnd_Ctyp = ""
        Fnd_Thop = ""
        Fnd_Cig = ""
        Fnd_stc = ""
        Fnd_sai = ""
        Fnd_dew = ""
        Fnd_kai = ""
        Fnd_kai = ""
        Fnd_Wrap = ""
        Fnd_Fcon = ""
        Fnd_Fwak = ""
        Fnd_Ccon = ""
        Fnd_Cwak = ""
        Fnd_Rcon = ""
        Fnd_Rwak = ""
        Fnd_men = ""
        Fnd_Check_men = ""
    End Sub
	
    ''' <summary>
    ''' Splits the file at In_path into temp files named from each member code. A line counts only
    ''' if it contains Ele_k and the text before its first Ele_k is not blank; that text is the
    ''' line's member code. A counted line that contains 部材符号 starts a new member: the previous
    ''' output is closed, and a new file is opened with this line written first. Other counted lines
    ''' are copied only when their code equals the current member's. Lines before the first header,
    ''' and lines that belong to another code, are dropped.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> Sub Fnd_Ele_Development(In_path As String)

        Dim buf As String
        Dim Fug As String = ""
        ' A missing or zero-length input file does nothing, and no temp files are created or
        ' replaced.
        If Len(Dir(In_path, FileAttribute.Normal)) > 0& Then
            If FileLen(In_path) > 0 Then

                FileOpen(11, In_path, OpenMode.Input)
                Try
                Do Until EOF(11)
                    buf = LineInput(11)

                    ' InStr returns the match position or 0, and with Option Strict Off any
                    ' non-zero position counts as True.
                    If InStr(1, buf, Ele_k, CompareMethod.Binary) Then
                        Dim fug_ As String = ""
                        ' Example: for a line made of F1, Ele_k, 作図符号, Ele_k and A, the first
                        ' Ele_k starts at position 3, so Mid takes 2 characters and fug_ is F1.
                        fug_ = Mid(buf, 1, InStr(1, buf, Ele_k, CompareMethod.Binary) - 1)
                        If Len(Trim(fug_)) > 0 Then

                            If InStr(1, buf, "部材符号", CompareMethod.Binary) Then
                                ' File 201 is open only after a header has been seen, which is
                                ' exactly when Fug is non-empty. The previous member's file is
                                ' therefore closed before the number is reused.
                                If Fug.Length > 0 Then
                                    FileClose(201)
                                End If

                                Fug = fug_

                                ' Output mode replaces any existing temp file for this code. If
                                ' the same code has a header twice in the input, only its last
                                ' block survives.
                                Dim fn As String = Data_Dir + "\Temp\Fnd_Ele_" + Set_Ident_Code(Fug) + ".tmp"
                                FileOpen(201, fn, OpenMode.Output)
                                PrintLine(201, buf)

                            Else
                                ' The comparison is exact and uses the untrimmed prefix, so F1 and
                                ' F1 with a leading space count as different members.
                                If fug_ = Fug Then
                                    PrintLine(201, buf)
                                End If
                            End If
                        End If
                    End If

                Loop
                Finally
                ' These closes run even if reading or writing throws, which frees file numbers 201
                ' and 11. Fnd_Ele_Put also opens number 11, so the two cannot run nested.
                FileClose(201)
                FileClose(11)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the current field values as one member's temp file, using the fixed line order and
    ''' field order that Fnd_Ele_Get reads back by index. The file name comes from In_fug, but every
    ''' line's prefix comes from Trim(Fnd_Bfu). If they differ, the file is named after one code
    ''' while its lines carry another. An empty In_fug writes nothing.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> Sub Fnd_Ele_Put(In_fug As String)

		Dim buf, fn As String
		If Len(In_fug) > 0 Then

            ' Prefix shared by all lines: the trimmed member code followed by Ele_k, with the
            ' label appended next.
            Dim Wk_Bfu As String = Trim(Fnd_Bfu) + Ele_k

            buf = ""
            ' This gives the same name as the files from Fnd_Ele_Development.
            fn = Data_Dir + "\Temp\Fnd_Ele_" + Set_Ident_Code(In_fug) + ".tmp"
            FileOpen(11, fn, OpenMode.Output)
            ' The header line carries only the code and the label. This is the line
            ' Fnd_Ele_Development treats as the start of a member.
            buf = Wk_Bfu + "部材符号"
            PrintLine(11, buf)
            buf = Wk_Bfu + "作図符号" + Ele_k + Fnd_Sfu
            PrintLine(11, buf)
            buf = Wk_Bfu + "タイプ" + Ele_k + Fnd_Ktyp + Ele_k + Fnd_Ftyp + Ele_k + Fnd_Bhou
            PrintLine(11, buf)
            buf = Wk_Bfu + "ダミー" + Ele_k + Fnd_dammy
            PrintLine(11, buf)
            buf = Wk_Bfu + "杭形状" + Ele_k + Fnd_k_n + Ele_k + Fnd_knam + Ele_k + Fnd_kku + Ele_k + Fnd_kkd + Ele_k + Fnd_kcv
            PrintLine(11, buf)
            buf = Wk_Bfu + "杭位置" + Ele_k + Fnd_kpx + Ele_k + Fnd_kpy + Ele_k + Fnd_kel + Ele_k + Fnd_ker + Ele_k + Fnd_ked + Ele_k + Fnd_keu
            PrintLine(11, buf)
            ' Fnd_fdf is written before Fnd_gll here, matching indices 7 and 8 in Fnd_Ele_Get
            ' rather than the order of the field declarations.
            buf = Wk_Bfu + "基礎形状" + Ele_k + Fnd_flx + Ele_k + Fnd_fly + Ele_k + Fnd_fdk + Ele_k + Fnd_fds + Ele_k + Fnd_fdb + Ele_k + Fnd_fdf + Ele_k + Fnd_gll
            PrintLine(11, buf)
            ' Fnd_btl and Fnd_btr sit between Fnd_bpx and Fnd_bzx, and Fnd_Ele_Get reads them at
            ' indices 5 and 6. Reordering these values here needs the same change there, and the Y
            ' line below follows the same layout.
            buf = Wk_Bfu + "ﾍﾞｰｽ筋X" + Ele_k + Fnd_bkx + Ele_k + Fnd_bnx + Ele_k + Fnd_bpx + Ele_k + Fnd_btl + Ele_k + Fnd_btr + Ele_k + Fnd_bzx
            PrintLine(11, buf)
            buf = Wk_Bfu + "ﾍﾞｰｽ筋Y" + Ele_k + Fnd_bky + Ele_k + Fnd_bny + Ele_k + Fnd_bpy + Ele_k + Fnd_btd + Ele_k + Fnd_btu + Ele_k + Fnd_bzy
            PrintLine(11, buf)
            buf = Wk_Bfu + "ﾊｶﾏ筋X" + Ele_k + Fnd_hkx + Ele_k + Fnd_hnx + Ele_k + Fnd_hpx + Ele_k + Fnd_hzx
            PrintLine(11, buf)
            buf = Wk_Bfu + "ﾊｶﾏ筋Y" + Ele_k + Fnd_hky + Ele_k + Fnd_hny + Ele_k + Fnd_hpy + Ele_k + Fnd_hzy
            PrintLine(11, buf)
            buf = Wk_Bfu + "ﾊｶﾏ筋Z" + Ele_k + Fnd_hkz + Ele_k + Fnd_hnz + Ele_k + Fnd_hpz + Ele_k + Fnd_hzz
            PrintLine(11, buf)
            buf = Wk_Bfu + "柱型" + Ele_k + Fnd_Cnam + Ele_k + Fnd_cdx + Ele_k + Fnd_cdy + Ele_k + Fnd_cex + Ele_k + Fnd_cey + Ele_k + Fnd_c_h + Ele_k + Fnd_Ctyp + Ele_k + Fnd_Thop
            PrintLine(11, buf)
            buf = Wk_Bfu + "地業" + Ele_k + Fnd_Cig + Ele_k + Fnd_stc + Ele_k + Fnd_sai + Ele_k + Fnd_dew + Ele_k + Fnd_kai + Ele_k + Fnd_Wrap
            PrintLine(11, buf)
            buf = Wk_Bfu + "基礎材料" + Ele_k + Fnd_Fcon + Ele_k + Fnd_Fwak
            PrintLine(11, buf)
            buf = Wk_Bfu + "柱型材料" + Ele_k + Fnd_Ccon + Ele_k + Fnd_Cwak
            PrintLine(11, buf)
            buf = Wk_Bfu + "ﾗｯﾌﾟﾙ材料" + Ele_k + Fnd_Rcon + Ele_k + Fnd_Rwak
            PrintLine(11, buf)
            ' 面積 is written last, but Fnd_Ele_Get matches on labels rather than positions, so line
            ' order does not affect loading.
            buf = Wk_Bfu + "面積" + Ele_k + Fnd_men + Ele_k + Fnd_Check_men
            PrintLine(11, buf)

            FileClose(11)
        End If
	End Sub

    ''' <summary>
    ''' Loads the temp file for In_Bfu into the shared fields after clearing them. A blank code, a
    ''' missing file or an empty file leaves every field except Fnd_Bfu empty. Each line is parsed
    ''' by Line_Analysis_IO into Str_Buf; index 1 is taken as the label, and values are read from
    ''' index 2 upward in the order Fnd_Ele_Put writes them. Unknown labels are ignored, and a
    ''' repeated label overwrites the earlier values.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> Public Sub Fnd_Ele_Get(In_Bfu As String)
        Dim fn As String
        Dim buf As String
        Dim Def_Str As String
        Dim Str_Siz As Short
        Dim Str_Buf() As Object
        Call Fnd_Ele_Clr()
        If Len(Trim(In_Bfu)) > 0 Then
            fn = Data_Dir + "\Temp\Fnd_Ele_" + Set_Ident_Code(In_Bfu) + ".tmp"
            If Len(Dir$(fn, FileAttribute.Normal)) > 0& Then
                If FileLen(fn) > 0 Then
                    FileOpen(112, fn, OpenMode.Input)
                    ' A size of 10 gives an 11-slot array with indices 0 to 10. The widest record,
                    ' 柱型, reads up to index 9.
                    Str_Siz = 10

                    ReDim Str_Buf(Str_Siz)
                    buf = ""
                    Def_Str = ""
                    ' Set before reading so that Fnd_Bfu holds the requested code even if the file
                    ' has no 部材符号 line. When that line is present, its index 0 replaces this
                    ' value.
                    Fnd_Bfu = In_Bfu
                    Do While Not EOF(112)
                        buf = LineInput(112)

                        ' Re-dimensioning for each line empties the array. Slots that a short line
                        ' does not fill therefore hold Nothing rather than values from the
                        ' previous line.
                        ReDim Str_Buf(Str_Siz)
                        Call Line_Analysis_IO(buf, Str_Buf, Str_Siz)
                        Def_Str = Str_Buf(1)

                        Select Case Def_Str
                            Case "部材符号"
                                ' Unlike the other labels, this one reads index 0, the code in
                                ' front of the label, because the header line has no values after
                                ' its label.
                                Fnd_Bfu = Str_Buf(0)

                            Case "作図符号"
                                Fnd_Sfu = Str_Buf(2)

                            Case "タイプ"
                                Fnd_Ktyp = Str_Buf(2)
                                Fnd_Ftyp = Str_Buf(3)
                                Fnd_Bhou = Str_Buf(4)

                            Case "ダミー"
                                Fnd_dammy = Str_Buf(2)

                            Case "杭形状"
                                Fnd_k_n = Str_Buf(2)
                                Fnd_knam = Str_Buf(3)
                                Fnd_kku = Str_Buf(4)
                                Fnd_kkd = Str_Buf(5)
                                Fnd_kcv = Str_Buf(6)

                            Case "杭位置"
                                Fnd_kpx = Str_Buf(2)
                                Fnd_kpy = Str_Buf(3)
                                Fnd_kel = Str_Buf(4)
                                Fnd_ker = Str_Buf(5)
                                Fnd_ked = Str_Buf(6)
                                Fnd_keu = Str_Buf(7)

                            Case "基礎形状"
                                Fnd_flx = Str_Buf(2)
                                Fnd_fly = Str_Buf(3)
                                Fnd_fdk = Str_Buf(4)
                                Fnd_fds = Str_Buf(5)
                                Fnd_fdb = Str_Buf(6)
                                Fnd_fdf = Str_Buf(7)

                                Fnd_gll = Str_Buf(8)

                            Case "ﾍﾞｰｽ筋X"
                                Fnd_bkx = Str_Buf(2)
                                Fnd_bnx = Str_Buf(3)
                                Fnd_bpx = Str_Buf(4)
                                Fnd_btl = Str_Buf(5)
                                Fnd_btr = Str_Buf(6)
                                Fnd_bzx = Str_Buf(7)

                            Case "ﾍﾞｰｽ筋Y"
                                Fnd_bky = Str_Buf(2)
                                Fnd_bny = Str_Buf(3)
                                Fnd_bpy = Str_Buf(4)
                                Fnd_btd = Str_Buf(5)
                                Fnd_btu = Str_Buf(6)
                                Fnd_bzy = Str_Buf(7)

                            Case "ﾊｶﾏ筋X"
                                Fnd_hkx = Str_Buf(2)
                                Fnd_hnx = Str_Buf(3)
                                Fnd_hpx = Str_Buf(4)
                                Fnd_hzx = Str_Buf(5)

                            Case "ﾊｶﾏ筋Y"
                                Fnd_hky = Str_Buf(2)
                                Fnd_hny = Str_Buf(3)
                                Fnd_hpy = Str_Buf(4)
                                Fnd_hzy = Str_Buf(5)

                            Case "ﾊｶﾏ筋Z"
                                Fnd_hkz = Str_Buf(2)
                                Fnd_hnz = Str_Buf(3)
                                Fnd_hpz = Str_Buf(4)
                                Fnd_hzz = Str_Buf(5)

                            Case "柱型"
                                Fnd_Cnam = Str_Buf(2)
                                Fnd_cdx = Str_Buf(3)
                                Fnd_cdy = Str_Buf(4)
                                Fnd_cex = Str_Buf(5)
                                Fnd_cey = Str_Buf(6)
                                Fnd_c_h = Str_Buf(7)
                                Fnd_Ctyp = Str_Buf(8)
                                Fnd_Thop = Str_Buf(9)

                            Case "基礎材料"
                                Fnd_Fcon = Str_Buf(2)
                                Fnd_Fwak = Str_Buf(3)

                            Case "柱型材料"
                                Fnd_Ccon = Str_Buf(2)
                                Fnd_Cwak = Str_Buf(3)

                            Case "ﾗｯﾌﾟﾙ材料"
                                Fnd_Rcon = Str_Buf(2)
                                Fnd_Rwak = Str_Buf(3)

                            Case "地業"
                                Fnd_Cig = Str_Buf(2)
                                Fnd_stc = Str_Buf(3)
                                Fnd_sai = Str_Buf(4)
                                Fnd_dew = Str_Buf(5)
                                Fnd_kai = Str_Buf(6)
                                Fnd_Wrap = Str_Buf(7)
                            Case "面積"
                                Fnd_men = Str_Buf(2)
                                Fnd_Check_men = Str_Buf(3)
                        End Select
                    Loop
                    FileClose(112)
                End If
            End If
        End If
    End Sub
End Module
