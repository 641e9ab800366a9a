' Splits a wall element listing into one temporary file per member and later loads one member's
' records into shared module variables. Wal_Ele_Development must run first, because it writes the
' Data_Dir\Temp\Wal_Ele_<Set_Ident_Code(name)>.tmp files. Wal_Ele_Get rebuilds that same path from
' a member name to read one of them back. Wal_Ele_Get calls Wal_Ele_Clr, then fills the scalar
' wall fields and the parallel Wal_Opn_* and Wal_Srt_* arrays, whose entry counts are kept in
' Wal_Opn_n and Wal_Srt_n. All callers share this single copy of the state, so each load replaces
' the previous member's data.
Option Strict Off
Option Explicit On
Module Module_Sharing_Ele_Wal
    ''' <summary>
    ''' Holds the member name of the last successful load. Wal_Ele_Clr does not reset it, so after a
    ''' failed Wal_Ele_Get it still names the earlier member even though every other field has been
    ''' emptied.
    ''' </summary>
    Public Wal_Bfu As String
    Public Wal_Wpl As String
    Public Wal_Typ As String
    Public Wal_rensou As String
    Public Wal_kai_tate As String
    Public Wal_Sde_L As String
    Public Wal_Sde_R As String
    Public Wal_Sde_D As String
    Public Wal_Sde_U As String
    Public Wal_Sde_thn As String
    Public Wal_Sde_thk As String
    Public Wal_Sde_yhn As String
    Public Wal_Sde_yhk As String
    Public Wal_Sde_futa As String
    Public Wal_Spn_x As String
    Public Wal_Spn_z As String

    ''' <summary>
    ''' Number of opening records loaded. The Wal_Opn_* arrays are parallel and share one index, and
    ''' their upper bound equals this count, so the slot at index Wal_Opn_n stays unused.
    ''' </summary>
    Public Wal_Opn_n As Integer
    Public Wal_Opn_tfu() As String
    Public Wal_Opn_typ() As String
    Public Wal_Opn_lr() As String
    Public Wal_Opn_ud() As String
    Public Wal_Opn_w0() As String
    Public Wal_Opn_h0() As String
    Public Wal_Opn_kh() As String
    Public Wal_Opn_dw() As String
    Public Wal_Opn_dw2() As String
    Public Wal_Opn_ww() As String
    Public Wal_Opn_wh() As String
    Public Wal_Opn_ht() As String
    Public Wal_Opn_hy() As String
    Public Wal_Opn_hn() As String
    Public Wal_Opn_ko_yoko() As String
    Public Wal_Opn_ko_tate() As String

    Public Wal_Opn_bik() As String
    ''' <summary>
    ''' Slit records follow the same scheme: the Wal_Srt_* arrays are indexed together and use
    ''' Wal_Srt_n as their upper bound.
    ''' </summary>
    Public Wal_Srt_n As Integer
    Public Wal_Srt_fu() As String
    Public Wal_Srt_pos() As String
    Public Wal_Srt_dis() As String
    Public Wal_Srt_sta() As String
    Public Wal_Srt_l0() As String
    Public Wal_Srt_w0() As String
    Public Wal_Srt_sk() As String
    Public Wal_Srt_sp() As String
    Public Wal_Srt_sl() As String
    Public Wal_Srt_sn() As String
    Public Wal_Srt_hn() As String
    Public Wal_Srt_hk() As String
    Public Wal_Srt_sa() As String


    Public Wal_Ele_Lst_path As String = "Wal_Ele_Lst.dat"

    ''' <summary>
    ''' Empties every wall field except Wal_Bfu and shrinks each opening and slit array to a single
    ''' blank slot at index 0, with both counts at zero. The slit arrays are sized from Wal_Opn_n,
    ''' which is zero at this point, so they end up the same size.
    ''' </summary>
    Public Sub Wal_Ele_Clr()

        Wal_Wpl = ""
        Wal_Typ = ""
        Wal_rensou = ""
        Wal_kai_tate = ""
        Wal_Sde_L = ""
        Wal_Sde_R = ""
        Wal_Sde_D = ""
        Wal_Sde_U = ""
        Wal_Sde_thn = ""
        Wal_Sde_thk = ""
        Wal_Sde_yhn = ""
        Wal_Sde_yhk = ""
        Wal_Sde_futa = ""
        Wal_Spn_x = ""
        Wal_Spn_z = ""

        Wal_Opn_n = 0
        ReDim Wal_Opn_tfu(Wal_Opn_n)
        ReDim Wal_Opn_typ(Wal_Opn_n)
        ReDim Wal_Opn_lr(Wal_Opn_n)
        ReDim Wal_Opn_ud(Wal_Opn_n)
        ReDim Wal_Opn_w0(Wal_Opn_n)
        ReDim Wal_Opn_h0(Wal_Opn_n)
        ReDim Wal_Opn_kh(Wal_Opn_n)
        ReDim Wal_Opn_dw(Wal_Opn_n)
        ReDim Wal_Opn_dw2(Wal_Opn_n)
        ReDim Wal_Opn_ww(Wal_Opn_n)
        ReDim Wal_Opn_wh(Wal_Opn_n)
        ReDim Wal_Opn_ht(Wal_Opn_n)
        ReDim Wal_Opn_hy(Wal_Opn_n)
        ReDim Wal_Opn_hn(Wal_Opn_n)
        ReDim Wal_Opn_ko_yoko(Wal_Opn_n)
        ReDim Wal_Opn_ko_tate(Wal_Opn_n)
        ReDim Wal_Opn_bik(Wal_Opn_n)

        Wal_Srt_n = 0
        ReDim Wal_Srt_fu(Wal_Opn_n)
        ReDim Wal_Srt_pos(Wal_Opn_n)
        ReDim Wal_Srt_dis(Wal_Opn_n)
        ReDim Wal_Srt_sta(Wal_Opn_n)
        ReDim Wal_Srt_l0(Wal_Opn_n)
        ReDim Wal_Srt_w0(Wal_Opn_n)
        ReDim Wal_Srt_sk(Wal_Opn_n)
        ReDim Wal_Srt_sp(Wal_Opn_n)
        ReDim Wal_Srt_sl(Wal_Opn_n)
        ReDim Wal_Srt_sn(Wal_Opn_n)
        ReDim Wal_Srt_hn(Wal_Opn_n)
        ReDim Wal_Srt_hk(Wal_Opn_n)
        ReDim Wal_Srt_sa(Wal_Opn_n)

    End Sub
    ''' <summary>
    ''' Reads In_path line by line and copies each member's lines to that member's own temp file on
    ''' channel 11; a missing or zero-length input writes nothing. A line is used only if it
    ''' contains Ele_k, and the text before the first Ele_k is its member key; lines whose key is
    ''' blank are ignored.
    ''' </summary>
    Public Sub Wal_Ele_Development(ByVal In_path As String)

        Dim str As String
        Dim nm As String
        Dim Out_path As String

        'SJisオープン---------------------------------------------
        If Len(Dir(In_path, FileAttribute.Normal)) > 0 Then
            If (FileLen(In_path) > 0) Then

                FileOpen(1, In_path, OpenMode.Input)
                Try
                ' nm holds the key of the member whose temp file is open. While nm is empty no
                ' output file is open, so keyed lines met before the first header are dropped.
                nm = ""
                Do While Not EOF(1)                          ' Check for the end of file.
                    str = LineInput(1)
                    If InStr(1, str, Ele_k, CompareMethod.Binary) <> 0 Then
                        Dim strTmp As String = ""
                        strTmp = Mid(str, 1, InStr(1, str, Ele_k, CompareMethod.Binary) - 1)
                        If Len(Trim(strTmp)) > 0 Then
                            ' The header test searches the whole line, not just the text after the
                            ' key. InStr returns a position, and a non-zero position counts as
                            ' True under Option Strict Off.
                            If InStr(1, str, "部材符号") Then
                                If nm.Length > 0 Then
                                    ' Closes the previous member's file before channel 11 is
                                    ' reused; on the first header nm is empty and nothing is open
                                    ' yet.
                                    FileClose(11)
                                End If
                                nm = strTmp
                                Out_path = Data_Dir & "\" & "Temp" & "\" & "Wal_Ele_" & Set_Ident_Code(nm) & ".tmp"
                                ' OpenMode.Output truncates the file, so a second header with an
                                ' already seen key starts that member's file over.
                                FileOpen(11, Out_path, OpenMode.Output)
                                PrintLine(11, str)

                            Else
                                ' Copies only lines keyed to the current member. For example,
                                ' after a header keyed W1, a line keyed W2 is skipped, and W2's
                                ' lines are kept only after a W2 header opens its file.
                                If strTmp = nm Then
                                    PrintLine(11, str)

                                End If
                            End If
                        End If
                    End If

                Loop

                Finally
                ' Both channels are closed even if reading fails part way.
                FileClose(11)
                FileClose(1)
                End Try
            End If

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads member In_Bfu from its temp file in two passes over the same open file. The first pass
    ''' counts opening and slit records to size the arrays, and the second rewinds and fills them. A
    ''' blank name or a missing or empty temp file leaves the cleared state from Wal_Ele_Clr.
    ''' </summary>
    Public Sub Wal_Ele_Get(ByVal In_Bfu As String)
        Wal_Ele_Clr()

        If Len(Trim(In_Bfu)) <= 0 Then Exit Sub

        Dim str As String

        str = Data_Dir & "\" & "Temp" & "\" & "Wal_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(str, FileAttribute.Normal)) <= 0 Then Exit Sub
        If (FileLen(str) <= 0) Then Exit Sub

        FileOpen(11, str, OpenMode.Input)

        ' l_data has slots 0 to 20. Index 1 holds the record identifier, and the fields read below
        ' go up to index 18.
        Dim l_max As Short = 20
        Dim l_data(l_max) As Object
        Dim l_Str As String = ""
        Dim l_Ident As String = ""
        Dim Wal_Opn_m As Integer = 0
        Dim Wal_Srt_m As Integer = 0


        Do While Not EOF(11)                          ' Check for the end of file.
            l_Str = LineInput(11)
            ReDim l_data(l_max)
            Line_Analysis_IO(l_Str, l_data, l_max)
            l_Ident = l_data(1)
            Select Case l_Ident
                Case "開口配置"
                    Wal_Opn_m = Wal_Opn_m + 1

                Case "スリット配置"
                    Wal_Srt_m = Wal_Srt_m + 1

            End Select

        Loop

        ' The counts become the upper bounds. For example, two opening records give arrays 0 to 2,
        ' filled at 0 and 1, with Wal_Opn_n = 2.
        Wal_Opn_n = Wal_Opn_m
        Wal_Srt_n = Wal_Srt_m

        ReDim Wal_Opn_tfu(Wal_Opn_n)
        ReDim Wal_Opn_typ(Wal_Opn_n)
        ReDim Wal_Opn_lr(Wal_Opn_n)
        ReDim Wal_Opn_ud(Wal_Opn_n)
        ReDim Wal_Opn_w0(Wal_Opn_n)
        ReDim Wal_Opn_h0(Wal_Opn_n)
        ReDim Wal_Opn_kh(Wal_Opn_n)
        ReDim Wal_Opn_dw(Wal_Opn_n)
        ReDim Wal_Opn_dw2(Wal_Opn_n)
        ReDim Wal_Opn_ww(Wal_Opn_n)
        ReDim Wal_Opn_wh(Wal_Opn_n)
        ReDim Wal_Opn_ht(Wal_Opn_n)
        ReDim Wal_Opn_hy(Wal_Opn_n)
        ReDim Wal_Opn_hn(Wal_Opn_n)
        ReDim Wal_Opn_ko_yoko(Wal_Opn_n)
        ReDim Wal_Opn_ko_tate(Wal_Opn_n)
        ReDim Wal_Opn_bik(Wal_Opn_n)

        ReDim Wal_Srt_fu(Wal_Srt_n)
        ReDim Wal_Srt_pos(Wal_Srt_n)
        ReDim Wal_Srt_dis(Wal_Srt_n)
        ReDim Wal_Srt_sta(Wal_Srt_n)
        ReDim Wal_Srt_l0(Wal_Srt_n)
        ReDim Wal_Srt_w0(Wal_Srt_n)
        ReDim Wal_Srt_sk(Wal_Srt_n)
        ReDim Wal_Srt_sp(Wal_Srt_n)
        ReDim Wal_Srt_sl(Wal_Srt_n)
        ReDim Wal_Srt_sn(Wal_Srt_n)
        ReDim Wal_Srt_hn(Wal_Srt_n)
        ReDim Wal_Srt_hk(Wal_Srt_n)
        ReDim Wal_Srt_sa(Wal_Srt_n)

        ' Set only once the file is known to exist and the arrays are sized.
        Wal_Bfu = In_Bfu

        ' Rewinds to the first record so the second pass sees the same lines the counting pass
        ' did. Both passes must match the same identifiers, or the indices below would run past
        ' the arrays.
        Seek(11, 1)

        Wal_Opn_m = 0
        Wal_Srt_m = 0

        Do While Not EOF(11)                          ' Check for the end of file.
            l_Str = LineInput(11)
            ReDim l_data(l_max)
            Line_Analysis_IO(l_Str, l_data, l_max)
            l_Ident = l_data(1)
            Select Case l_Ident
                ' These are single-valued records: if one appears more than once, the last
                ' occurrence wins.
                Case "壁板"
                    Wal_Wpl = l_data(2)
                    Wal_Typ = l_data(3)

                Case "垂腰袖壁"
                    Wal_Sde_L = l_data(2)
                    Wal_Sde_R = l_data(3)
                    Wal_Sde_D = l_data(4)
                    Wal_Sde_U = l_data(5)
                    Wal_Sde_thn = l_data(6)
                    Wal_Sde_thk = l_data(7)
                    Wal_Sde_yhn = l_data(8)
                    Wal_Sde_yhk = l_data(9)
                    Wal_Sde_futa = l_data(10)

                Case "作図スパン"
                    Wal_Spn_x = l_data(2)
                    Wal_Spn_z = l_data(3)

                Case "開口配置"
                    Wal_Opn_tfu(Wal_Opn_m) = l_data(2)
                    Wal_Opn_typ(Wal_Opn_m) = l_data(3)
                    Wal_Opn_lr(Wal_Opn_m) = l_data(4)
                    Wal_Opn_ud(Wal_Opn_m) = l_data(5)
                    Wal_Opn_w0(Wal_Opn_m) = l_data(6)
                    Wal_Opn_h0(Wal_Opn_m) = l_data(7)
                    Wal_Opn_kh(Wal_Opn_m) = l_data(8)
                    Wal_Opn_dw(Wal_Opn_m) = l_data(9)
                    Wal_Opn_dw2(Wal_Opn_m) = l_data(10)
                    Wal_Opn_ww(Wal_Opn_m) = l_data(11)
                    Wal_Opn_wh(Wal_Opn_m) = l_data(12)
                    Wal_Opn_ht(Wal_Opn_m) = l_data(13)
                    Wal_Opn_hy(Wal_Opn_m) = l_data(14)
                    Wal_Opn_hn(Wal_Opn_m) = l_data(15)
                    Wal_Opn_ko_yoko(Wal_Opn_m) = l_data(16)
                    Wal_Opn_ko_tate(Wal_Opn_m) = l_data(17)
                    Wal_Opn_bik(Wal_Opn_m) = l_data(18)
                    ' Wal_Opn_m is the next free slot, and after the loop it equals Wal_Opn_n.
                    Wal_Opn_m = Wal_Opn_m + 1

                Case "スリット配置"
                    Wal_Srt_fu(Wal_Srt_m) = l_data(2)
                    Wal_Srt_pos(Wal_Srt_m) = l_data(3)
                    Wal_Srt_dis(Wal_Srt_m) = l_data(4)
                    Wal_Srt_sta(Wal_Srt_m) = l_data(5)
                    Wal_Srt_l0(Wal_Srt_m) = l_data(6)
                    Wal_Srt_w0(Wal_Srt_m) = l_data(7)
                    Wal_Srt_sk(Wal_Srt_m) = l_data(8)
                    Wal_Srt_sp(Wal_Srt_m) = l_data(9)
                    Wal_Srt_sl(Wal_Srt_m) = l_data(10)
                    Wal_Srt_sn(Wal_Srt_m) = l_data(11)
                    Wal_Srt_hn(Wal_Srt_m) = l_data(12)
                    Wal_Srt_hk(Wal_Srt_m) = l_data(13)
                    Wal_Srt_sa(Wal_Srt_m) = l_data(14)
                    Wal_Srt_m = Wal_Srt_m + 1

                Case "連層耐震壁"
                    Wal_rensou = l_data(2)

                Case "開口補強縦筋"
                    Wal_kai_tate = l_data(2)

            End Select

        Loop

        FileClose(11)

    End Sub

End Module
