' Loads the Tategu table into shared parallel arrays, keeping only rows whose name matches, unless
' the stored template category says global. Get_Tategu_Data first reads the category from the file
' named by Tategu_kbn_path. It then scans the data file twice: once to size the arrays and once to
' copy the matching rows. Tategu_n ends as the last filled index rather than a count, so -1 means
' nothing was loaded.
Option Strict Off
Option Explicit On
Module Module_Sharing_Tategu

    Public Tategu_kbn As String
    Public Tategu_kbn_path As String
    ''' <summary>
    ''' Last valid index into the Tategu_* arrays, or -1 when they are empty. The arrays are
    ''' allocated one slot larger than the first-pass count, so they often have unused trailing
    ''' slots.
    ''' </summary>
    Public Tategu_n As Integer
    Public Tategu_Kig(0) As String
    Public Tategu_Kig_n() As String
    Public Tategu_Kei() As String
    Public Tategu_w0() As String
    Public Tategu_w() As String
    Public Tategu_h0() As String
    Public Tategu_a0() As String
    Public Tategu_a() As String
    Public Tategu_l() As String
    Public Tategu_kh() As String
    Public Tategu_dw() As String
    Public Tategu_dw2() As String
    Public Tategu_ww() As String
    Public Tategu_wh() As String

    ''' <summary>
    ''' Rebuilds all Tategu_* arrays from scratch on every call. When the data file is missing or
    ''' empty, they stay as a single blank slot with Tategu_n = -1.
    ''' </summary>
    Public Sub Get_Tategu_Data(ByVal nam As String)
        Dim str As String
        Dim str_l As String
        Dim i As Short
        Dim ln As Integer
        Dim strary_l() As Object

        Tategu_n = -1
        ReDim Tategu_Kig(Tategu_n + 1)
        ReDim Tategu_Kig_n(Tategu_n + 1)
        ReDim Tategu_Kei(Tategu_n + 1)
        ReDim Tategu_w0(Tategu_n + 1)
        ReDim Tategu_w(Tategu_n + 1)
        ReDim Tategu_h0(Tategu_n + 1)
        ReDim Tategu_a0(Tategu_n + 1)
        ReDim Tategu_a(Tategu_n + 1)
        ReDim Tategu_l(Tategu_n + 1)
        ReDim Tategu_kh(Tategu_n + 1)
        ReDim Tategu_dw(Tategu_n + 1)
        ReDim Tategu_dw2(Tategu_n + 1)
        ReDim Tategu_ww(Tategu_n + 1)
        ReDim Tategu_wh(Tategu_n + 1)


        'テンプレート区分
        Tategu_kbn = ""
        ' Only the first line of this file is read as the category. A missing, empty or blank file
        ' gives the default ローカル.
        str = Data_Dir & "\" & Tategu_kbn_path

        If Len(Dir(str, FileAttribute.Normal)) > 0 Then 'データが存在する場合
            If (FileLen(str) > 0) Then
                FileOpen(1, str, OpenMode.Input)
                Tategu_kbn = LineInput(1)
                FileClose(1)
            End If
        End If
        If Len(Trim(Tategu_kbn)) <= 0 Then 'ローカル区分が無い場合
            Tategu_kbn = "ローカル"
        End If
        '==========================================

        str = Data_Dir & "\" & Tat_Data_nam & ".dat"

        ' Each line is split into slots 0 to 25; slot 0 is the symbol and slot 18 the name
        ' compared with nam.
        i = 25
        ReDim strary_l(i)
        str_l = ""

        If Len(Dir(str, FileAttribute.Normal)) > 0 Then  'データが存在する場合
            If (FileLen(str) > 0) Then
                FileOpen(1, str, OpenMode.Input)
                Do While Not EOF(1)  ' Check for the end of file.
                    str_l = LineInput(1)
                    ReDim strary_l(i)
                    Line_Analysis_IO(str_l, strary_l, i)
                    ' This counts every line with a symbol, whatever its member, so the arrays can
                    ' be larger than the number of entries filled below; Tategu_n is set to the
                    ' last filled index after the fill pass.
                    If Len(Trim(strary_l(0))) > 0 Then Tategu_n = Tategu_n + 1
                Loop
                '==================================
                If Tategu_n >= 0 Then
                    ReDim Tategu_Kig(Tategu_n + 1)
                    ReDim Tategu_Kig_n(Tategu_n + 1)
                    ReDim Tategu_Kei(Tategu_n + 1)
                    ReDim Tategu_w0(Tategu_n + 1)
                    ReDim Tategu_w(Tategu_n + 1)
                    ReDim Tategu_h0(Tategu_n + 1)
                    ReDim Tategu_a0(Tategu_n + 1)
                    ReDim Tategu_a(Tategu_n + 1)
                    ReDim Tategu_l(Tategu_n + 1)
                    ReDim Tategu_kh(Tategu_n + 1)
                    ReDim Tategu_dw(Tategu_n + 1)
                    ReDim Tategu_dw2(Tategu_n + 1)
                    ReDim Tategu_ww(Tategu_n + 1)
                    ReDim Tategu_wh(Tategu_n + 1)

                    ln = 0
                    ' Rewinds channel 1 so the fill pass rereads the file from its first line.
                    Seek(1, 1)
                    Do While Not EOF(1)  ' Check for the end of file.
                        str_l = LineInput(1)
                        ReDim strary_l(i)
                        Line_Analysis_IO(str_l, strary_l, i)
                        ' With a global category both sides of the comparison are blanked, so
                        ' every line with a symbol is taken whatever slot 18 holds. nam stays
                        ' blank for the rest of the loop.
                        If InStr(1, Tategu_kbn, "グローバル", CompareMethod.Binary) <> 0 Then
                            strary_l(18) = ""
                            nam = ""
                        End If
                        ' Example: 5 lines with a symbol, 3 of them with slot 18 equal to nam,
                        ' give arrays 0 to 5, with entries 0 to 2 filled and Tategu_n = 2. Slots
                        ' 1, 2, 12 and 15 are never read.
                        If Trim(strary_l(18)) = Trim(nam) And Len(Trim(strary_l(0))) > 0 Then
                            Tategu_Kig(ln) = Trim(strary_l(0))
                            Tategu_Kei(ln) = Trim(strary_l(3))
                            Tategu_Kig_n(ln) = Trim(strary_l(4))
                            Tategu_w0(ln) = Trim(strary_l(5))
                            Tategu_h0(ln) = Trim(strary_l(6))
                            Tategu_kh(ln) = Trim(strary_l(7))
                            Tategu_dw(ln) = Trim(strary_l(8))
                            Tategu_dw2(ln) = Trim(strary_l(9))
                            Tategu_ww(ln) = Trim(strary_l(10))
                            Tategu_wh(ln) = Trim(strary_l(11))
                            Tategu_a0(ln) = Trim(strary_l(13))
                            Tategu_a(ln) = Trim(strary_l(14))
                            Tategu_l(ln) = Trim(strary_l(16))
                            Tategu_w(ln) = Trim(strary_l(17))
                            ' ln counts matched entries only; Tategu_n is set from it after the loop.
                            ln = ln + 1
                        End If
                    Loop
                    Tategu_n = ln - 1

                End If
                ' Reached whenever the file was opened, including when the first pass found no
                ' symbols.
                FileClose(1)
            End If
        End If

    End Sub

End Module
