''' <summary>
''' Holds one wall member's values in shared Wpl_* strings and moves them between those strings and
''' a temp file for each member. Wpl_Ele_Put writes every value as a key line to
''' Data_Dir\Temp\Wpl_Ele_&lt;ident&gt;.tmp, where the name comes from Set_Ident_Code of the code.
''' Wpl_Ele_Get clears the values through Wpl_Ele_Ini and reads them back by key. Callers fill the
''' strings before Put and read them after Get, so only one member is held at a time.
''' Wpl_Ele_Development only stores the list-file path.
''' </summary>
Module Module_Sharing_Ele_Wpl
    Dim i As Integer

    Public Wpl_Bfu As String
    Public Wpl_Rc_Typ As String
    Public Wpl_Rc_Syu As String '2005/05/26
    Public Wpl_Rc_atu As String
    Public Wpl_Bar_tk0 As String
    Public Wpl_Bar_tk1 As String
    Public Wpl_Bar_t_p As String
    Public Wpl_Bar_yk0 As String
    Public Wpl_Bar_yk1 As String
    Public Wpl_Bar_y_p As String
    Public Wpl_Bar_tk10 As String
    Public Wpl_Bar_tk11 As String
    Public Wpl_Bar_t_p10 As String
    Public Wpl_Bar_yk10 As String
    Public Wpl_Bar_yk11 As String
    Public Wpl_Bar_y_p10 As String

    Public Wpl_Bar_hbk As String
    Public Wpl_Bar_hbp As String
    Public Wpl_Bar_ktn As String
    Public Wpl_Bar_ktk As String
    Public Wpl_Bar_kyn As String
    Public Wpl_Bar_kyk As String
    Public Wpl_Bar_knn As String
    Public Wpl_Bar_knk As String
    Public Wpl_Bar_kai As String
    Public Wpl_Zcon As String
    Public Wpl_Zwak As String


    ''' <summary>
    ''' Full list-file path stored by Wpl_Ele_Development; the form also reads it when building its
    ''' list path on load.
    ''' </summary>
    Public Wpl_Ele_Lst_path As String
    '------------------------------------------------------------

    Public Sub Wpl_Ele_Development(ByRef path As String)
        Wpl_Ele_Lst_path = path
    End Sub
    ''' <summary>
    ''' Writes the shared values for code fu as one line each, in the form key, comma, quoted value.
    ''' The form's list loader finds keys with InStr and Wpl_Ele_Get matches them exactly, so a key
    ''' renamed here must also be renamed in both readers, including the lowercase k in 鉄筋-KNk.
    ''' </summary>
    Public Sub Wpl_Ele_Put(ByRef fu As String)
        Dim Data_path_Out As String
        Dim f1 As String

        f1 = Set_Ident_Code(fu)
        Data_path_Out = Data_Dir & "\Temp\Wpl_Ele_" & f1 & ".tmp"
        ' OpenMode.Output truncates an existing file, so each save fully replaces the member's
        ' earlier values.
        FileOpen(11, Data_path_Out, OpenMode.Output)

        PrintLine(11, "部材符号" & ",   " & """" & fu & """")
        PrintLine(11, "Copy元符号" & ", " & """" & Copy_fu_Ele & """")
        PrintLine(11, "壁厚" & ", " & """" & Wpl_Rc_atu & """")
        PrintLine(11, "壁種別" & ", " & """" & Wpl_Rc_Syu & """")
        PrintLine(11, "配筋タイプ" & ", " & """" & Wpl_Rc_Typ & """")
        PrintLine(11, "鉄筋tk0" & ", " & """" & Wpl_Bar_tk0 & """")
        PrintLine(11, "鉄筋tk1" & ", " & """" & Wpl_Bar_tk1 & """")
        PrintLine(11, "鉄筋t-p" & ", " & """" & Wpl_Bar_t_p & """")
        PrintLine(11, "鉄筋yk0" & ", " & """" & Wpl_Bar_yk0 & """")
        PrintLine(11, "鉄筋yk1" & ", " & """" & Wpl_Bar_yk1 & """")
        PrintLine(11, "鉄筋y-p" & ", " & """" & Wpl_Bar_y_p & """")
        '-----1998/12/21   -------
        PrintLine(11, "鉄筋tk10" & ", " & """" & Wpl_Bar_tk10 & """")
        PrintLine(11, "鉄筋tk11" & ", " & """" & Wpl_Bar_tk11 & """")
        PrintLine(11, "鉄筋t-p10" & ", " & """" & Wpl_Bar_t_p10 & """")
        PrintLine(11, "鉄筋yk10" & ", " & """" & Wpl_Bar_yk10 & """")
        PrintLine(11, "鉄筋yk11" & ", " & """" & Wpl_Bar_yk11 & """")
        PrintLine(11, "鉄筋y-p10" & ", " & """" & Wpl_Bar_y_p10 & """")
        '-----------------------
        PrintLine(11, "鉄筋-HBK" & ", " & """" & Wpl_Bar_hbk & """")
        PrintLine(11, "鉄筋-HBP" & ", " & """" & Wpl_Bar_hbp & """")
        PrintLine(11, "鉄筋-KTN" & ", " & """" & Wpl_Bar_ktn & """")
        PrintLine(11, "鉄筋-KTK" & ", " & """" & Wpl_Bar_ktk & """")
        PrintLine(11, "鉄筋-KYN" & ", " & """" & Wpl_Bar_kyn & """")
        PrintLine(11, "鉄筋-KYK" & ", " & """" & Wpl_Bar_kyk & """")
        PrintLine(11, "鉄筋-KNN" & ", " & """" & Wpl_Bar_knn & """")
        PrintLine(11, "鉄筋-KNk" & ", " & """" & Wpl_Bar_knk & """")
        PrintLine(11, "斜筋か所" & ", " & """" & Wpl_Bar_kai & """")

        PrintLine(11, "ｺﾝｸﾘｰﾄ材料" & ", " & """" & Wpl_Zcon & """")
        PrintLine(11, "型枠材料" & ", " & """" & Wpl_Zwak & """")

        FileClose(11)

    End Sub

    ''' <summary>
    ''' Resets the shared values, then reads the temp file for fu and assigns each known key's value
    ''' from element 2 of the parsed line. Unknown keys are ignored, and a missing or empty file
    ''' leaves everything blank.
    ''' </summary>
    Public Sub Wpl_Ele_Get(ByRef fu As String)
        Call Wpl_Ele_Ini()

        Dim Data_path_In As String
        Dim f1 As String

        f1 = Set_Ident_Code(fu)
        Data_path_In = Data_Dir & "\Temp\Wpl_Ele_" & f1 & ".tmp"

        If Len(Dir(Data_path_In)) > 0 Then
            If FileLen(Data_path_In) > 0 Then

                Dim ss As Short : ss = 10 '****** 要素数 = SS-1 ******
                Dim f5(ss) As Object

                FileOpen(1, Data_path_In, OpenMode.Input)
                Do Until EOF(1)
                    Dim f0 As String
                    f0 = LineInput(1)
                    Call Line_Analysis_IO(f0, f5, ss)
                    Select Case f5(0)

                        Case "部材符号"
                            ' Wpl_Bfu takes the requested code, not the text stored in the file.
                            Wpl_Bfu = fu
                        Case "Copy元符号"
                            ' Wpl_Ele_Ini does not reset Copy_fu_Ele, so a file without this line
                            ' keeps the value from the member loaded before.
                            Copy_fu_Ele = f5(2)
                        Case "壁種別"
                            Wpl_Rc_Syu = f5(2) '2005/05/26
                        Case "壁厚"
                            Wpl_Rc_atu = f5(2)
                        Case "配筋タイプ"
                            Wpl_Rc_Typ = f5(2)
                        Case "鉄筋tk0"
                            Wpl_Bar_tk0 = f5(2)
                        Case "鉄筋tk1"
                            Wpl_Bar_tk1 = f5(2)
                        Case "鉄筋t-p"
                            Wpl_Bar_t_p = f5(2)
                        Case "鉄筋yk0"
                            Wpl_Bar_yk0 = f5(2)
                        Case "鉄筋yk1"
                            Wpl_Bar_yk1 = f5(2)
                        Case "鉄筋y-p"
                            Wpl_Bar_y_p = f5(2)
                            '---------1998/12/21   ------------
                        Case "鉄筋tk10"
                            Wpl_Bar_tk10 = f5(2)
                        Case "鉄筋tk11"
                            Wpl_Bar_tk11 = f5(2)
                        Case "鉄筋t-p10"
                            Wpl_Bar_t_p10 = f5(2)
                        Case "鉄筋yk10"
                            Wpl_Bar_yk10 = f5(2)
                        Case "鉄筋yk11"
                            Wpl_Bar_yk11 = f5(2)
                        Case "鉄筋y-p10"
                            Wpl_Bar_y_p10 = f5(2)
                            '-------------------------------------
                        Case "鉄筋-HBK"
                            Wpl_Bar_hbk = f5(2)
                        Case "鉄筋-HBP"
                            Wpl_Bar_hbp = f5(2)
                        Case "鉄筋-KTN"
                            Wpl_Bar_ktn = f5(2)
                        Case "鉄筋-KTK"
                            Wpl_Bar_ktk = f5(2)
                        Case "鉄筋-KYN"
                            Wpl_Bar_kyn = f5(2)
                        Case "鉄筋-KYK"
                            Wpl_Bar_kyk = f5(2)
                        Case "鉄筋-KNN"
                            Wpl_Bar_knn = f5(2)
                        Case "鉄筋-KNk"
                            Wpl_Bar_knk = f5(2)
                        Case "斜筋か所"
                            Wpl_Bar_kai = f5(2)
                        Case "ｺﾝｸﾘｰﾄ材料"
                            Wpl_Zcon = f5(2)
                        Case "型枠材料"
                            Wpl_Zwak = f5(2)
                    End Select
                Loop
                FileClose(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks every member value except Copy_fu_Ele. Wpl_Ele_Get calls it first so that no value
    ''' from the member loaded before carries over to the next.
    ''' </summary>
    Public Sub Wpl_Ele_Ini()
        Wpl_Bfu = ""
        Wpl_Rc_Syu = "" '2005/05/26
        Wpl_Rc_Typ = ""
        Wpl_Rc_atu = ""
        Wpl_Bar_tk0 = ""
        Wpl_Bar_tk1 = ""
        Wpl_Bar_t_p = ""
        Wpl_Bar_yk0 = ""
        Wpl_Bar_yk1 = ""
        Wpl_Bar_y_p = ""
        Wpl_Bar_tk10 = ""
        Wpl_Bar_tk11 = ""
        Wpl_Bar_t_p10 = ""
        Wpl_Bar_yk10 = ""
        Wpl_Bar_yk11 = ""
        Wpl_Bar_y_p10 = ""
        Wpl_Bar_hbk = ""
        Wpl_Bar_hbp = ""
        Wpl_Bar_ktn = ""
        Wpl_Bar_ktk = ""
        Wpl_Bar_kyn = ""
        Wpl_Bar_kyk = ""
        Wpl_Bar_knn = ""
        Wpl_Bar_knk = ""
        Wpl_Bar_kai = ""
        Wpl_Zcon = ""
        Wpl_Zwak = ""
    End Sub


End Module
