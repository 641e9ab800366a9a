''' <summary>
''' Splits an element list into one temporary file per member and later loads one member's rows into
''' the shared string fields. Bpl_Ele_Development scans the input and starts a new
''' Data_Dir\Temp\Bpl_Ele_&lt;code&gt;.tmp file at each line containing 部材符号, copying that member's
''' following lines into it. Bpl_Ele_Get reads back the file for a requested name and routes each
''' parsed row by its first item into the Bpl_ fields. Development must run before Get, and both use
''' file channel 11, as the Cig routines do, so their calls must not interleave.
''' </summary>
Module Module_Sharing_Ele_Bpl
    ''' <summary>
    ''' Set by Bpl_Ele_Get only when the temp file opens. Bpl_Ele_Clr does not reset it, so it keeps
    ''' its old value when the file is missing or empty.
    ''' </summary>
    Public Bpl_Bfu As String
    Public Bpl_Ele_Lst_path As String = "Bpl_Ele_Lst.dat"
    Public Bpl_Cfu, Bpl_syu As String
    Public Bpl_kisei_kom, Bpl_kisei_te1, Bpl_kisei_te2, Bpl_kisei_atu, Bpl_kisei_wei As String
    Public Bpl_PL_t, Bpl_PL_x, Bpl_PL_y, Bpl_PL_zai As String
    Public Bpl_ank_kei, Bpl_ank_l, Bpl_ank_n, Bpl_ank_zai As String
    Public Bpl_apl_t, Bpl_apl_x, Bpl_apl_y, Bpl_apl_zai As String
    Public Bpl_rib_plt0, Bpl_rib_pw0, Bpl_rib_ph0, Bpl_rib_zai0, Bpl_rib_n0 As String
    Public Bpl_rib_plt1, Bpl_rib_pw1, Bpl_rib_ph1, Bpl_rib_zai1, Bpl_rib_n1 As String
    Public Bpl_std_nam, Bpl_std_h, Bpl_std_n As String
    Public Bpl_morutaru As String
    ''' <summary>
    ''' Empties every value field except Bpl_Bfu before each load, so keys missing from a member's
    ''' file read as empty strings rather than the previous member's values.
    ''' </summary>
    Public Sub Bpl_Ele_Clr()
        Bpl_Cfu = "" : Bpl_syu = ""
        Bpl_kisei_kom = "" : Bpl_kisei_te1 = ""
        Bpl_kisei_te2 = "" : Bpl_kisei_atu = "" : Bpl_kisei_wei = ""
        Bpl_PL_t = "" : Bpl_PL_x = "" : Bpl_PL_y = "" : Bpl_PL_zai = ""
        Bpl_ank_kei = "" : Bpl_ank_l = "" : Bpl_ank_n = "" : Bpl_ank_zai = ""
        Bpl_apl_t = "" : Bpl_apl_x = "" : Bpl_apl_y = "" : Bpl_apl_zai = ""
        Bpl_rib_plt0 = "" : Bpl_rib_pw0 = "" : Bpl_rib_ph0 = "" : Bpl_rib_zai0 = "" : Bpl_rib_n0 = ""
        Bpl_rib_plt1 = "" : Bpl_rib_pw1 = "" : Bpl_rib_ph1 = "" : Bpl_rib_zai1 = "" : Bpl_rib_n1 = ""
        Bpl_std_nam = "" : Bpl_std_h = "" : Bpl_std_n = ""
        Bpl_morutaru = ""
    End Sub
    Public Sub Bpl_Ele_Development(ByVal In_path As String)
        If Len(Dir(In_path, FileAttribute.Normal)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(1, In_path, OpenMode.Input)
                Try
                Dim Io_buf As String
                Dim Fnam As String = ""
                Dim Inam As String = ""
                Do Until EOF(1)
                    Io_buf = LineInput(1)
                    ' Only lines containing Ele_k are considered, and the text before its first
                    ' occurrence is the member name. For example, "C1" followed by Ele_k gives
                    ' Inam "C1".
                    If InStr(1, Io_buf, Ele_k) <> 0 Then
                        Inam = ""
                        Inam = Mid(Io_buf, 1, InStr(1, Io_buf, Ele_k) - 1)
                        If Len(Trim(Inam)) > 0 Then
                            ' A header closes the previous member's file, and opening with Output
                            ' creates or truncates the new one. A repeated header for the same
                            ' name therefore replaces earlier content.
                            If InStr(1, Io_buf, "部材符号") <> 0 Then
                                If Fnam.Length > 0 Then
                                    FileClose(11)
                                End If
                                Fnam = Inam
                                Dim Temp_file As String = Data_Dir + "\Temp\Bpl_Ele_" + Set_Ident_Code(Fnam) + ".tmp"
                                FileOpen(11, Temp_file, OpenMode.Output)
                                PrintLine(11, Io_buf)
                            Else
                                ' Rows are kept only when they name the current member. Rows
                                ' before the first header, where Fnam is still empty, are dropped,
                                ' so PrintLine never reaches channel 11 before it is opened.
                                If Inam = Fnam Then
                                    PrintLine(11, Io_buf)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Both channels are closed even if a read or write throws mid-scan.
                FileClose(11)
                FileClose(1)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' With a blank name, or a missing or empty temp file, every value field stays empty after the
    ''' clear.
    ''' </summary>
    Public Sub Bpl_Ele_Get(ByVal In_Bfu As String)
        Bpl_Ele_Clr()
        If Len(Trim(In_Bfu)) > 0 Then
            Dim Temp_file As String = Data_Dir + "\Temp\Bpl_Ele_" + Set_Ident_Code(In_Bfu) + ".tmp"
            If Len(Dir(Temp_file, FileAttribute.Normal)) > 0 Then
                If FileLen(Temp_file) > 0 Then
                    FileOpen(11, Temp_file, OpenMode.Input)
                    Dim Nitems As Short = 10
                    ' Slots run from 0 to 10. The key is in slot 1 and values start at slot 2, so
                    ' the widest rows (既製品, RibPL0/1) reach slot 6.
                    Dim aitem(Nitems) As Object
                    Dim Io_buf As String = ""
                    Dim itm As String = ""
                    Bpl_Bfu = In_Bfu
                    Do Until EOF(11)
                        Io_buf = LineInput(11)
                        ' ReDim without Preserve resets every slot to Nothing, and CStr(Nothing)
                        ' is an empty string, so a short row never inherits values from the
                        ' previous row.
                        ReDim aitem(Nitems)
                        Call Line_Analysis_IO(Io_buf, aitem, Nitems)
                        itm = CStr(aitem(1))
                        ' Unknown keys are ignored, and a repeated key lets the later row win.
                        Select Case itm
                            Case "母材"
                                Bpl_Cfu = CStr(aitem(2))
                            Case "BPL"
                                Bpl_syu = CStr(aitem(2))

                            Case "既製品"
                                Bpl_kisei_kom = CStr(aitem(2))
                                Bpl_kisei_te1 = CStr(aitem(3))
                                Bpl_kisei_te2 = CStr(aitem(4))
                                Bpl_kisei_atu = CStr(aitem(5))
                                Bpl_kisei_wei = CStr(aitem(6))

                            Case "BPLｻｲｽﾞ"
                                Bpl_PL_t = CStr(aitem(2))
                                Bpl_PL_x = CStr(aitem(3))
                                Bpl_PL_y = CStr(aitem(4))
                                Bpl_PL_zai = CStr(aitem(5))
                            Case "ｱﾝｶｰﾎﾞﾙﾄ"
                                Bpl_ank_kei = CStr(aitem(2))
                                Bpl_ank_l = CStr(aitem(3))
                                Bpl_ank_n = CStr(aitem(4))
                                Bpl_ank_zai = CStr(aitem(5))
                            Case "ｱﾝｶｰPL"
                                Bpl_apl_t = CStr(aitem(2))
                                Bpl_apl_x = CStr(aitem(3))
                                Bpl_apl_y = CStr(aitem(4))
                                Bpl_apl_zai = CStr(aitem(5))

                            Case "RibPL0"
                                Bpl_rib_plt0 = CStr(aitem(2))
                                Bpl_rib_pw0 = CStr(aitem(3))
                                Bpl_rib_ph0 = CStr(aitem(4))
                                Bpl_rib_zai0 = CStr(aitem(5))
                                Bpl_rib_n0 = CStr(aitem(6))
                            Case "RibPL1"
                                Bpl_rib_plt1 = CStr(aitem(2))
                                Bpl_rib_pw1 = CStr(aitem(3))
                                Bpl_rib_ph1 = CStr(aitem(4))
                                Bpl_rib_zai1 = CStr(aitem(5))
                                Bpl_rib_n1 = CStr(aitem(6))

                            Case "ｽﾀｯﾄﾞ"
                                Bpl_std_nam = CStr(aitem(2))
                                Bpl_std_h = CStr(aitem(3))
                                Bpl_std_n = CStr(aitem(4))

                            Case "BPLﾓﾙﾀﾙ"
                                Bpl_morutaru = CStr(aitem(2))
                        End Select
                    Loop
                    FileClose(11)
                End If
            End If
        End If
    End Sub

End Module
