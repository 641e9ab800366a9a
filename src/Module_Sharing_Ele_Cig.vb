''' <summary>
''' Uses the same split-and-load scheme as the Bpl routines, for a member type that carries only a
''' comment. Cig_Ele_Development writes each member's lines to
''' Data_Dir\Temp\Cig_Ele_&lt;code&gt;.tmp, and Cig_Ele_Get reads one back, keeping the second item
''' of the コメント row in Cig_Com. Get must run after Development, and it shares file channel 11 with
''' the Bpl routines.
''' </summary>
Module Module_Sharing_Ele_Cig
    ''' <summary>
    ''' Set only after the temp file opens. Cig_Ele_Clr leaves it unchanged.
    ''' </summary>
    Public Cig_Bfu As String
    Public Cig_Ele_Lst_path As String = "Cig_Ele_Lst.dat"
    Public Cig_Com As String
    Public Sub Cig_Ele_Clr()
        Cig_Com = ""
    End Sub
    Public Sub Cig_Ele_Development(ByVal In_path As String)
        If Len(Dir(In_path, FileAttribute.Normal)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(1, In_path, OpenMode.Input)
                Try
                Dim Io_buf As String
                Dim Fnam As String = ""
                Dim Inam As String = ""
                Do Until EOF(1)
                    Io_buf = LineInput(1)
                    If InStr(1, Io_buf, Ele_k) <> 0 Then
                        Inam = ""
                        Inam = Mid(Io_buf, 1, InStr(1, Io_buf, Ele_k) - 1)
                        If Len(Trim(Inam)) > 0 Then
                            ' Each 部材符号 line closes the previous member's file and creates or
                            ' truncates the next, so a repeated name overwrites earlier rows.
                            If InStr(1, Io_buf, "部材符号") <> 0 Then
                                If Fnam.Length > 0 Then
                                    FileClose(11)
                                End If
                                Fnam = Inam
                                Dim Temp_file As String = Data_Dir + "\Temp\Cig_Ele_" + Set_Ident_Code(Fnam) + ".tmp"
                                FileOpen(11, Temp_file, OpenMode.Output)
                                PrintLine(11, Io_buf)
                            Else
                                ' Rows outside the current member, including any before the first
                                ' header, are skipped.
                                If Inam = Fnam Then
                                    PrintLine(11, Io_buf)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Both channels are closed even when the scan throws.
                FileClose(11)
                FileClose(1)
                End Try
            End If
        End If
    End Sub
    Public Sub Cig_Ele_Get(ByVal In_Bfu As String)
        Cig_Ele_Clr()
        If Len(Trim(In_Bfu)) > 0 Then
            Dim Temp_file As String = Data_Dir + "\Temp\Cig_Ele_" + Set_Ident_Code(In_Bfu) + ".tmp"
            If Len(Dir(Temp_file, FileAttribute.Normal)) > 0 Then
                If FileLen(Temp_file) > 0 Then
                    FileOpen(11, Temp_file, OpenMode.Input)
                    Dim Nitems As Short = 10
                    Dim aitem(Nitems) As Object
                    Dim Io_buf As String = ""
                    Dim itm As String = ""
                    Cig_Bfu = In_Bfu
                    Do Until EOF(11)
                        Io_buf = LineInput(11)
                        ReDim aitem(Nitems)
                        ' The array is fresh for each row, so slots left unset read as empty
                        ' strings through CStr(Nothing).
                        Call Line_Analysis_IO(Io_buf, aitem, Nitems)
                        itm = CStr(aitem(1))
                        Select Case itm
                            ' A later コメント row overwrites an earlier one, and other keys are
                            ' ignored.
                            Case "コメント"
                                Cig_Com = CStr(aitem(2))
                        End Select
                    Loop
                    FileClose(11)
                End If
            End If
        End If
    End Sub
End Module
