' Shared helpers: byte-width substrings of Shift_JIS text, rounding and number formatting,
' splitting delimited strings into arrays, adding and removing thousands commas, and a deferred
' re-run of a grid edit handler. The routines keep no shared state and can be called in any order.
' Set_Ident_Code joins character codes with "_", which Line_Analysis_IO_anderBar can split apart
' again. Option Strict Off permits the late-bound Object arithmetic in Trim_Keta and the implicit
' string-to-Integer conversions in Bun_Bar and Get_Bar_n.
Option Strict Off
Option Explicit On

Module Module_Sharing_Function
    'パラメータで指定したバイト数の左側の文字列を返す
    Public Function LeftB(ByVal strTaget As String, ByVal inByteSize As Integer) As String
        ' The count starts at the first byte, so LeftB("abcd", 2) gives "ab"; a double-byte
        ' character counts as two.
        LeftB = MidB(strTaget, 1, inByteSize)
    End Function
    'バイト数を指定してバイト単位で文字列の一部を返す
    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal inByteSize As Integer) As String
        Dim bytTarget() As Byte
        Dim objEnc As System.Text.Encoding

        ' Widths are counted in Shift_JIS bytes, so a full-width character takes two bytes and a
        ' half-width one takes one.
        objEnc = System.Text.Encoding.GetEncoding("Shift_JIS")
        bytTarget = objEnc.GetBytes(stTarget)

        ' iStart is 1-based, and GetString needs a 0-based index. A width past the end of the
        ' Shift_JIS bytes takes the rest of the text.
        MidB = objEnc.GetString(bytTarget, iStart - 1, Math.Min(inByteSize, bytTarget.Length - iStart + 1))

    End Function

    '数値形式
    Public Function Format_Keta(ByVal In_Double As Double, ByVal In_keta As Integer) As String

        ' Digits of 2, and any value other than 0, 1, 3 or 4, fall to the two-decimal pattern,
        ' while Round still uses the given digit count. Math.Round rounds midpoints to even, so
        ' 2.5 with 0 digits gives "2".
        Select Case In_keta
            Case 0
                Format_Keta = Format(System.Math.Round(In_Double, In_keta), "0")
            Case 1
                Format_Keta = Format(System.Math.Round(In_Double, In_keta), "0.0")
            Case 3
                Format_Keta = Format(System.Math.Round(In_Double, In_keta), "0.000")
            Case 4
                Format_Keta = Format(System.Math.Round(In_Double, In_keta), "0.0000")
            Case Else
                Format_Keta = Format(System.Math.Round(In_Double, In_keta), "0.00")
        End Select

    End Function

    '桁指定・四捨五入
    Public Function Trim_Keta(ByVal In_double As Object, ByRef keta As Object) As Double
        Dim sign_moto As Double
        Dim temp_double As Double
        Dim Out_double As Object
        Dim int_temp As Double

        sign_moto = 1

        ' Both the nudge and the half-up step round halves away from zero, so -0.005 at 2 digits
        ' gives -0.01. The value is ByVal, so the caller's variable is left unchanged.
        In_double = In_double + 0.000000001 '2014/02/05 round(-0.005,2)=0になるため

        ' The sign is tested after the nudge, and only the magnitude is rounded before the sign is
        ' put back.
        If In_double < 0 Then
            In_double = In_double - 0.000000001
            In_double = Math.Abs(In_double)
            sign_moto = -1
        End If

        ' Example with 2 digits: 1.234 becomes 1.234000001, times 100 is 123.4000001, plus 0.5
        ' floors to 123, and the result is 1.23.
        temp_double = In_double * (10 ^ keta)
        int_temp = temp_double + 0.5
        Out_double = Int(int_temp)

        Trim_Keta = (Out_double / (10 ^ keta)) * sign_moto

    End Function

    ''' <summary>
    ''' Rounds away from zero: 1.231 at 2 digits gives Ceiling(123.1) = 124, so 1.24, and -1.231
    ''' gives Floor(-123.1) = -124, so -1.24. Zero takes the Floor branch and stays 0.
    ''' </summary>
    Public Function ToRoundUp(ByVal dValue As Double, ByVal iDigits As Int32) As Double
        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        If dValue > 0 Then
            Return System.Math.Ceiling(dValue * dCoef) / dCoef
        Else
            Return System.Math.Floor(dValue * dCoef) / dCoef
        End If
    End Function

    ''' <summary>
    ''' Truncates toward zero: 1.239 at 2 digits gives 1.23, and -1.239 gives Ceiling(-123.9) =
    ''' -123, so -1.23.
    ''' </summary>
    Public Function ToRoundDn(ByVal dValue As Double, ByVal iDigits As Int32) As Double
        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        If dValue > 0 Then
            Return System.Math.Floor(dValue * dCoef) / dCoef
        Else
            Return System.Math.Ceiling(dValue * dCoef) / dCoef
        End If
    End Function
    'テキスト 印字エラー対応
    Public Function Set_Ident_Code(ByRef In_moj As String) As String
        Dim Out_moj As String = ""
        Dim moji As String

        Dim Ascii_no As Integer
        Dim i As Integer

        ' In_moj is ByRef, so the caller's variable is trimmed as well.
        In_moj = Trim(In_moj)

        If In_moj.Length <= 0 Then
            GoTo line_END
        End If

        ' Each character's Asc code is joined with "_", with no "_" after the last one, so "AB"
        ' gives "65_66". Blank input gives "".
        For i = 1 To In_moj.Length
            moji = Mid(In_moj, i, 1)
            Ascii_no = Asc(moji)
            If i = In_moj.Length Then
                Out_moj = Out_moj & Ascii_no
            Else
                Out_moj = Out_moj & Ascii_no & "_"
            End If
        Next i

line_END:

        Set_Ident_Code = Out_moj
    End Function
    '離散形文字列要素分解ｻﾌﾞ(2)
    Public Sub Line_Analysis_IO(ByRef in_Data As String, ByRef Ele_e() As Object, ByRef In_Ele_n As Short)
        Dim seisi As String
        Dim Seisi_leng As Integer
        Dim temp As Integer, moji As String
        Dim i, j As Integer

        seisi = Trim(in_Data)
        ' ReDim replaces the caller's array with In_Ele_n + 1 empty slots before either early
        ' exit, so blank input or input with no "|" leaves every slot Nothing.
        ReDim Ele_e(In_Ele_n)
        Seisi_leng = Len(seisi)
        If Seisi_leng <= 0 Then
            Exit Sub
        End If

        moji = "|"
        temp = InStr(1, seisi, moji)
        If temp <= 0 Then
            Exit Sub
        End If
        j = 0
        ' Characters are appended to the current slot. Each "|" trims the finished slot and moves
        ' on, so "a | b|c" with In_Ele_n = 2 gives "a", "b", "c". The text after the last "|" is
        ' not trimmed.
        For i = 1 To Seisi_leng
            ' Characters after the slot In_Ele_n has been closed by a delimiter are dropped.
            If j > In_Ele_n Then
                Exit For
            End If
            If Mid(seisi, i, 1) = moji Then
                Ele_e(j) = Trim(Ele_e(j))
                j = j + 1
            Else
                Ele_e(j) = Ele_e(j) & Mid(seisi, i, 1)
            End If
        Next i

    End Sub
    '離散形文字列要素分解ｻﾌﾞ(3)
    Public Sub Line_Analysis_IO_anderBar(ByRef in_Data As String, ByRef Ele_e() As Object, ByRef In_Ele_n As Short)
        Dim seisi As String
        Dim Seisi_leng As Integer
        Dim temp As Integer, moji As String
        Dim i, j As Integer

        seisi = Trim(in_Data)
        ReDim Ele_e(In_Ele_n)
        Seisi_leng = Len(seisi)
        If Seisi_leng <= 0 Then
            Exit Sub
        End If

        ' Same scan as Line_Analysis_IO but splits on "_", so "65_66" gives "65" and "66".
        moji = "_"
        temp = InStr(1, seisi, moji)
        If temp <= 0 Then
            Exit Sub
        End If
        j = 0
        For i = 1 To Seisi_leng
            If j > In_Ele_n Then
                Exit For
            End If
            If Mid(seisi, i, 1) = moji Then
                Ele_e(j) = Trim(Ele_e(j))
                j = j + 1
            Else
                Ele_e(j) = Ele_e(j) & Mid(seisi, i, 1)
            End If
        Next i

    End Sub

    '分数
    Public Sub Bun_Bar(ByVal In_bar As String, ByRef Out_nn As Integer, ByRef Out_kei As String)
        Dim bar As String
        Dim sp As Integer

        ' Without a "-", the outputs stay 0 and "". With one, "12-AB" gives 12 and "AB". The left
        ' text is converted to Integer implicitly.
        Out_nn = 0
        Out_kei = ""

        bar = In_bar

        sp = InStr(1, bar, "-")

        If sp <= 0 Then
            GoTo line_END
        End If
        Out_nn = Trim(Mid(bar, 1, sp - 1))

        Out_kei = Trim(Mid(bar, (sp + 1)))

line_END:

    End Sub

    Public Sub Get_Bar_n(ByRef in_n As String, ByRef n() As Integer)
        Dim temp As String
        Dim leng As Integer
        Dim i, j As Short
        Dim moji As String

        ' The caller's array must have at least three slots. j counts "/" characters, so it needs
        ' one slot more than the number of slashes.
        n(0) = 0
        n(1) = 0
        n(2) = 0

        temp = Trim(in_n)

        leng = Len(temp)
        j = 0
        For i = 1 To leng
            moji = Mid(temp, i, 1)
            If moji = "/" Then
                j = j + 1
            Else
                ' Each digit is concatenated to the current integer as text and converted back:
                ' "10/2/35" builds 0 to 1 to 10, then 2, then 3 to 35.
                n(j) = n(j) & moji
            End If
        Next i

    End Sub

    Public Function Set_Kanma(ByRef in_Data As String) As String
        '数字セット＆カンマ
        Dim temp As String
        temp = ""

        '数値化し、カンマ編集
        If Len(Trim(in_Data)) > 0 Then
            ' Val reads only the leading numeric part, so "1234567x" gives "1,234,567". Blank
            ' input returns "".
            temp = Format(Val(in_Data), "#,##0")
            GoTo line_10
        End If


line_10:
        Set_Kanma = temp
    End Function

    Public Function Del_Kanma(ByRef in_Data As String) As String
        Dim temp As String
        Dim temp_KANN As Integer
        Dim L_moji As String
        Dim R_moji As String

        ' Input without commas comes back trimmed but otherwise unchanged.
        temp = Trim(in_Data)

        '数値化し、カンマ編集
        If Len(Trim(in_Data)) > 0 Then
        Else
            GoTo line_END
        End If

        ' Every comma is removed, so "1,234,567" gives "1234567".
        temp_KANN = InStr(1, temp, ",")
        If temp_KANN >= 1 Then
            L_moji = ""
            If temp_KANN = 1 Then
                L_moji = ""
            Else
                L_moji = Mid(temp, 1, temp_KANN - 1)
            End If

            R_moji = Replace(Mid(temp, temp_KANN + 1), ",", "")
            temp = L_moji & R_moji
        Else
            GoTo line_END
        End If


line_END:
        Del_Kanma = temp
    End Function
    '重量から本数計算
    Public Function Pit2Hon(ByRef in_p As Double, ByRef in_w As Double) As Integer
        Dim Out_n As Integer
        Dim bunsi As Integer
        Dim taiou As Double

        Pit2Hon = 0

        If in_p <= 0 Then
            GoTo line_END
        End If

        If in_w <= 0 Then
            GoTo line_END
        End If

        ' bunsi is the number of whole pitches in the weight, and taiou is the leftover fraction
        ' times 10.
        bunsi = Int(in_w / in_p)


        taiou = ((in_w / in_p) - bunsi) * 10

        ' A leftover of at least a tenth of a pitch adds one more. 1000/300 = 3.33 gives 5,
        ' 900/300 = 3 gives 4, and 905/300 = 3.017 gives 4.
        If taiou >= 1 Then
            Out_n = bunsi + 2
        Else
            Out_n = bunsi + 1
        End If

        Pit2Hon = Out_n

line_END:

    End Function
    '１行切り上げ
    Public Function RoundUp(ByRef in_p As Double) As Integer
        Dim ans As Integer
        Dim Wkn As Double
        RoundUp = 0

        ' Zero or negative input returns 0.
        If in_p <= 0 Then
            Exit Function
        End If
        ' A fraction is rounded up and a whole number is kept. For example, 2.3 gives 3 and 2.0
        ' gives 2.
        Wkn = in_p - Int(in_p)
        If Wkn > 0 Then
            ans = Int(in_p) + 1
        Else
            ans = Int(in_p)
        End If
        RoundUp = ans
    End Function

    ''' <summary>
    ''' Under Mono a value typed into a grid's blank last row is stored only after CellEndEdit, once
    ''' the row has become a real one. For an edit ended on that row this returns True and runs the
    ''' handler again then, on the edited cell (not when the row stays blank), and puts the current
    ''' cell back where Tab or Enter moved it unless the handler moved it.
    ''' </summary>
    Public Function Edit_On_New_Row(ByVal grid As DataGridView, ByVal e As DataGridViewCellEventArgs, ByVal handler As DataGridViewCellEventHandler) As Boolean
        ' Ordinary rows return False at once and schedule nothing.
        If Not grid.Rows(e.RowIndex).IsNewRow Then Return False
        ' BeginInvoke runs the lambda after the current event has returned, by which time the grid
        ' has committed the new row.
        grid.BeginInvoke(Sub()
                             ' The row may have been removed or may still be the blank new row. In
                             ' either case nothing is re-run.
                             If e.RowIndex >= grid.RowCount OrElse grid.Rows(e.RowIndex).IsNewRow Then Exit Sub
                             Dim moved As DataGridViewCell = grid.CurrentCell
                             grid.CurrentCell = grid(e.ColumnIndex, e.RowIndex)
                             handler(grid, e)
                             ' The saved cell is restored only if it still belongs to this grid
                             ' and the handler left the current cell on the edited cell.
                             If moved IsNot Nothing AndAlso moved.DataGridView Is grid AndAlso grid.CurrentCell Is grid(e.ColumnIndex, e.RowIndex) Then grid.CurrentCell = moved
                         End Sub)
        Return True
    End Function
End Module
