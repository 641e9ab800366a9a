''' <summary>
''' Evaluates arithmetic text containing +, -, *, /, brackets, "^" powers and "√" roots, and checks
''' the basic format of an input line. Calculation_Line is the entry point. It collapses doubled
''' signs and fills the operator table through Set_kigou. It then replaces each innermost bracket
''' with the value Calc_0 gives for its body, and hands the flat text to Calc_0. Calc_0 rewrites
''' powers and roots through Calc_Beki and Calc_Sqrt, splits the rest into tokens with Youso_Bunkai,
''' folds signs into numbers, does * and / left to right and sums what is left. The tokens live in
''' the shared fields y_s and y_n, which Youso_Bunkai rebuilds and Calc_mae_tume compacts, and
''' Set_kigou must run before any routine scans for operators.
''' </summary>
Module Module_Sharing_Calc
    ''' <summary>
    ''' Single-character operators that mark where a number ends; filled by Set_kigou and read by
    ''' Calc_Beki, Calc_Sqrt and Youso_Bunkai.
    ''' </summary>
    Public SP_kigou() As String               'SP演算子数組
    ''' <summary>
    ''' Upper index of SP_kigou, so every scan loops 0 To SP_kigou_n.
    ''' </summary>
    Public SP_kigou_n As Short                'SP配列数上限
    ''' <summary>
    ''' Token list for the expression Calc_0 is working on: numbers, operators and signed terms, one
    ''' per slot.
    ''' </summary>
    Private y_s() As String                   'モジュール変数　　ｎ
    ''' <summary>
    ''' Upper index in use in y_s; Calc_mae_tume sets it to -1 when every slot is blank.
    ''' </summary>
    Private y_n As Short                      '

    '=============================================================================
    ' 機能      :  演算処理(公式計算)
    ' 
    ' 引数      :  in_str       I/  String  演算元
    '              out_ans      I/  Double  算出結果
    '              err_mes      I/  String  エラーメッセージ
    ' 
    ' 機能説明  :  
    ' 
    ' 備考      :  
    '=============================================================================
    Public Sub Calculation_Line(ByRef In_str As String, ByRef Out_ans As Double, ByRef err_mes As String)

        Dim ans As Double
        Dim kikou As Object
        Dim left_str, middle_str, right_str As String
        Dim strbuf, tmp_In As String
        Dim kakko_f1, kakko_f2, i, Max, f_no As Short
        Dim point_p As Integer

        ' Both outputs start cleared, so the caller can test Len(err_mes) to see whether any step
        ' failed.
        err_mes = ""
        ans = 0
        ' A local copy is rewritten, so In_str keeps the caller's text while signs, powers and
        ' brackets are replaced.
        tmp_In = (In_str)

        ' A leading "++" is dropped rather than turned into "+", so "++5" becomes "5".
        point_p = InStr(1, tmp_In, "++")
        Do While point_p <> 0
            If point_p > 1 Then
                tmp_In = Mid(tmp_In, 1, point_p - 1) & "+" & Mid(tmp_In, point_p + 2)
            Else
                tmp_In = Mid(tmp_In, point_p + 2)
            End If
            point_p = InStr(1, tmp_In, "++")
        Loop

        ' Two minuses make a plus, so "3--2" becomes "3+2"; at the very start both are dropped, so
        ' "--5" becomes "5".
        point_p = InStr(1, tmp_In, "--")
        Do While point_p <> 0
            If point_p > 1 Then
                tmp_In = Mid(tmp_In, 1, point_p - 1) & "+" & Mid(tmp_In, point_p + 2)
            Else
                tmp_In = Mid(tmp_In, point_p + 2)
            End If
            point_p = InStr(1, tmp_In, "--")
        Loop

        ' Mixed signs collapse to one minus, so "4+-1" becomes "4-1" and a leading "+-" becomes
        ' "-".
        point_p = InStr(1, tmp_In, "+-")
        Do While point_p <> 0
            If point_p > 1 Then
                tmp_In = Mid(tmp_In, 1, point_p - 1) & "-" & Mid(tmp_In, point_p + 2)
            Else
                tmp_In = "-" & Mid(tmp_In, point_p + 2)
            End If
            point_p = InStr(1, tmp_In, "+-")
        Loop
        point_p = InStr(1, tmp_In, "-+")
        Do While point_p <> 0
            If point_p > 1 Then
                tmp_In = Mid(tmp_In, 1, point_p - 1) & "-" & Mid(tmp_In, point_p + 2)
            Else
                tmp_In = "-" & Mid(tmp_In, point_p + 2)
            End If
            point_p = InStr(1, tmp_In, "-+")
        Loop


        ' SP_kigou must be filled before Calc_Beki, Calc_0 and the routines they call look for
        ' operators.
        Call Set_kigou()
        f_no = 1

        If InStr(1, tmp_In, "^") <> 0 Then
            ' Powers are done now only when no bracket stands directly before "^"; in "(1+1)^2"
            ' the base is a bracket, so that power waits until the bracket holds its value.
            If InStr(1, tmp_In, ")^") <> 0 Then
            Else
                '---  累乗にします
                strbuf = Calc_Beki(tmp_In)
            End If
        End If

        ' f_no never changes, so the loop ends only through Exit Do once no bracket is left, or
        ' through Exit Sub.
        Do While f_no <> 0
            Max = Len(tmp_In)

            '---  演算記号を検索
            For i = 1 To Max
                ' kakko_f1 keeps the last "(" seen before the first ")", so the pair found is an
                ' innermost one with no bracket inside.
                kikou = Mid(tmp_In, i, 1)
                If kikou = "(" Then
                    kakko_f1 = i
                End If
                If kikou = ")" Then
                    kakko_f2 = i
                    ' For "2*(3+4)", kakko_f1 = 3 and kakko_f2 = 7, so the body is Mid(...,4,3) =
                    ' "3+4", which Calc_0 turns into 7.
                    strbuf = Mid(tmp_In, kakko_f1 + 1, kakko_f2 - kakko_f1 - 1)
                    Call Calc_0(strbuf, ans, err_mes)
                    If Len(err_mes) > 0 Then
                        Exit Sub
                    End If
                    ' No "(" was recorded before this ")", so there is no pair to replace and the
                    ' sub ends without writing Out_ans.
                    If kakko_f1 = 0 Then
                        Exit Sub
                    Else
                        left_str = Microsoft.VisualBasic.Left(tmp_In, kakko_f1 - 1)
                        right_str = Microsoft.VisualBasic.Right(tmp_In, Len(tmp_In) - kakko_f2)
                        ' CStr gives no leading space for a positive value, unlike the Str calls
                        ' elsewhere.
                        middle_str = CStr(ans)

                        ' "2*(3+4)" becomes "2*7"; the For is left because positions have shifted,
                        ' and the scan restarts on the new text.
                        tmp_In = left_str & middle_str & right_str
                        Exit For
                    End If
                End If
            Next

            If InStr(tmp_In, "(") = 0 And InStr(tmp_In, ")") = 0 Then
                Exit Do
            End If
        Loop

        '---  累乗にします
        If InStr(1, tmp_In, "^") <> 0 Then
            ' Powers whose base was a bracket can now be worked out, since "(1+1)^2" has become
            ' "2^2".
            strbuf = Calc_Beki(tmp_In)
        End If
        '---  √の計算処理を追加
        If InStr(1, tmp_In, "√") <> 0 Then
            ' Roots are done after brackets, so "√(4)" has already become "√4" here.
            strbuf = Calc_Sqrt(tmp_In)
        End If
        ' If this last pass meets a zero divisor, ans keeps its earlier value and is still copied
        ' to Out_ans, with err_mes set.
        Call Calc_0(tmp_In, ans, err_mes)

        Out_ans = ans

    End Sub

    '=============================================================================
    ' 機能      :  演算処理(優先計算)
    ' 
    ' 引数      :  strY         I/  String  演算元
    '              kei_x        I/  Double  算出結果
    '              err_mes      I/  Object  エラーメッセージ
    ' 
    ' 機能説明  :  
    ' 
    ' 備考      :  
    '=============================================================================
    Public Function Calc_0(ByRef strY As String, ByRef kei_x As Double, ByRef err_mes As Object) As String

        Dim k, j As Integer
        Dim f, kei_tmp As Double
        Dim strT1, strT2 As String
        Dim buf1 As String = ""
        Dim buf2 As String = ""
        ' Ymax only sizes y_s for this call; Youso_Bunkai resizes it to fit the tokens.
        Dim Ymax As Integer = 101
        ReDim y_s(Ymax)

        ' Powers and roots go first, so a bracket body handed in whole is worked out in full.
        Call Calc_Beki(strY)
        Call Calc_Sqrt(strY)

        '===== 要素に分解 =====
        strY = Trim(strY)

        '---  同じ符号に変換
        Do While InStr(1, strY, "+-") <> 0
            '---次の文字列の中での位置を調べる
            j = InStr(1, strY, "+-")
            '---位置から前と後とを比較する
            strT1 = Trim(Mid(strY, 1, j - 1))
            strT2 = Trim(Mid(strY, j + 2))
            strY = strT1 & "-" & strT2
        Loop
        Do While InStr(1, strY, "-+") <> 0
            '---次の文字列の中での位置を調べる
            j = InStr(1, strY, "-+")
            '---位置から前と後とを比較する
            strT1 = Trim(Mid(strY, 1, j - 1))
            strT2 = Trim(Mid(strY, j + 2))
            strY = strT1 & "-" & strT2
        Loop

        '--- 各要素毎分解(()と式と数字)
        Call Youso_Bunkai(strY)

        f = 0
        kei_tmp = 0

        '===== 先に檀項を計算 =====
        If InStr(1, strY, "+") Or InStr(1, strY, "-") <> 0 Then

            ' A "+" or "-" not followed by * or / is merged into the next token, so subtraction
            ' becomes a sum of signed terms. The tokens 5,-,2,*,3 for "5-2*3" become 5,-2,"",*,3.
            For k = 0 To y_n
                If y_s(k) = "+" Or y_s(k) = "-" Then
                    If Len(y_s(k + 1)) > 0 Then
                        If y_s(k + 1) <> "*" And y_s(k + 1) <> "/" Then
                            y_s(k) = y_s(k) & y_s(k + 1)
                            y_s(k + 1) = ""
                        End If
                    End If
                End If
            Next
        End If

        ' Removes the slots emptied by the merge, so each * and / has its operands directly beside
        ' it: 5,-2,*,3.
        Call Calc_mae_tume()

        '===== かけ割きを計算する =====
        If InStr(1, strY, "*") Or InStr(1, strY, "/") <> 0 Then

            ' Each * or / uses its neighbours and leaves its result in the right-hand slot, so
            ' chains work left to right. In "2*3/4" slot 2 gets " 6", then 6/4 = 1.5; for 5,-2,*,3
            ' slot 3 gets -6.
            For k = 1 To y_n - 1

                ' And binds tighter than Or, so this reads "*" Or ("/" And k > 0); since k starts
                ' at 1, both readings agree.
                If y_s(k) = "*" Or y_s(k) = "/" And k > 0 Then

                    strT1 = y_s(k - 1)
                    strT2 = y_s(k + 1)

                    If y_s(k) = "*" Then
                        f = Val(strT1) * Val(strT2)
                    ElseIf y_s(k) = "/" Then

                        ' A zero divisor jumps to FINISH before kei_x is written, so kei_x keeps
                        ' the value the caller passed and only err_mes reports the error.
                        If Val(strT2) = 0 Then
                            buf2 = "エラー：０割が発生しました"
                            GoTo FINISH

                        End If
                        f = Val(strT1) / Val(strT2)
                    End If
                    y_s(k - 1) = ""
                    y_s(k) = ""
                    ' Str puts a leading space before a positive result; Val ignores it when the
                    ' value is read again.
                    y_s(k + 1) = Str(f)
                End If
            Next

            Call Calc_mae_tume()

            ' strY is rebuilt from the remaining tokens and goes back through the ByRef argument.
            strY = ""
            For k = 0 To y_n
                strY = strY & Trim(y_s(k))
            Next
        End If

        '===== 次に足し算をして計算する =====
        f = 0
        kei_x = 0
        ' Only signed terms and products remain, so the result is their sum: 5 + -6 = -1 for
        ' "5-2*3". A leftover operator token reads as 0 through Val.
        For k = 0 To y_n
            If Len(Trim(y_s(k))) > 0 Then
                kei_x = kei_x + Val(y_s(k))
            End If
        Next

        ' Trim_Keta with 6 is applied only on this path; the division error jumps past it.
        kei_x = Trim_Keta(kei_x, 6)
FINISH:
        ' err_mes is written only on error; otherwise it keeps what the caller set.
        If Len(buf2) > 0 Then
            err_mes = buf2
        End If
        Calc_0 = buf1
    End Function

    '=============================================================================
    ' 機能      :  累乗計算処理
    ' 
    ' 引数      :  ByRef strX As String
    ' 
    ' 機能説明  :  "^"累乗計算処理を行う
    ' 
    ' 備考      :  
    '=============================================================================
    Public Function Calc_Beki(ByRef strX As String) As String

        Dim j, i, k As Integer
        Dim max As Integer
        Dim kikou As String
        Dim k_left, k_right, k_moji As String
        Dim tmp1_strX As String
        Dim Index As String
        Dim k_retu As String
        Dim kigou_f As Boolean

        ' Each pass rewrites the first "^" with its value. The loop ends when no "^" is left or
        ' when a base or exponent is empty, and in that case the "^" stays in the text.
        Do While InStr(1, strX, "^") > 0
            max = Len(strX)

            k_left = ""
            k_right = ""
            tmp1_strX = ""
            Index = ""
            k_retu = ""

            '---  演算記号を検索
            For i = 1 To max
                ' Walking left from "^" collects the base up to the nearest SP_kigou operator; for
                ' "2+3^2*4" the base is "3" and k_left is "2+", operator included.
                kikou = Mid(strX, i, 1)
                If kikou = "^" Then
                    '---  累乗
                    For j = i - 1 To 1 Step -1
                        k_moji = Mid(strX, j, 1)
                        kigou_f = False
                        For k = 0 To SP_kigou_n  '
                            If SP_kigou(k) = k_moji Then
                                kigou_f = True
                                Exit For
                            End If
                        Next k
                        If kigou_f = False Then
                            tmp1_strX = k_moji & tmp1_strX

                        Else
                            k_left = Mid(strX, 1, j)
                            GoTo LEFT_END
                        End If
                    Next j
                    ' A base that runs back to the start of the text ends here too, with k_left empty.
                    GoTo LEFT_END
                End If
            Next
LEFT_END:

            '---  指数
            For i = 1 To max
                kikou = Mid(strX, i, 1)
                If kikou = "^" Then
                    ' Walking right collects the exponent up to the next operator, which starts
                    ' k_retu; for "2+3^2*4" the exponent is "2" and k_retu is "*4".
                    For j = i + 1 To max
                        k_right = Mid(strX, j, 1)
                        kigou_f = False
                        For k = 0 To SP_kigou_n
                            If SP_kigou(k) = k_right Then
                                kigou_f = True
                                Exit For
                            End If
                        Next k
                        ' A sign just after "^" belongs to the exponent, e.g. "2^-1".
                        If j = i + 1 And (k_right = "-" Or k_right = "+") Then kigou_f = False
                        If kigou_f = False Or j = max Then
                            Index = Index & k_right
                        End If
                        If kigou_f = True Then
                            k_retu = Mid(strX, j)
                            GoTo RIGHT_END
                        End If
                    Next j
                End If
            Next
RIGHT_END:

            ' "^" at position 1, or "^" followed by "(" as in "2^(1+1)", leaves a part empty; the
            ' loop then stops until the bracket has been replaced.
            If Len(tmp1_strX) <> 0 And Len(Index) <> 0 Then
                Dim tmp_max As String
                ' The power is rounded to 3 decimals, so the example becomes "2+9*4" and 2^0.5
                ' would give 1.414.
                tmp_max = k_left & CStr(System.Math.Round((Val(tmp1_strX) ^ Val(Index)), 3)) & k_retu
                tmp_max = Trim(tmp_max)
                strX = ""

                max = Len(tmp_max)

                ' Spaces are removed from the whole rebuilt text, including any in k_left.
                For k = 1 To max
                    kikou = Mid(tmp_max, k, 1)
                    If kikou <> " " Then
                        strX = strX & Mid(tmp_max, k, 1)
                    End If
                Next k
            Else
                Exit Do
            End If
        Loop

        ' strX has already been changed in place through ByRef, so callers may ignore the return
        ' value.
        Calc_Beki = strX

    End Function

    '=============================================================================
    ' 機能      :  √計算処理
    ' 
    ' 引数      :  ByRef strX As String
    ' 
    ' 機能説明  :  "√"計算処理を行う
    ' 
    ' 備考      :  
    '=============================================================================
    Public Function Calc_Sqrt(ByRef strX As String) As String

        Dim j, i, k As Integer
        Dim max As Integer
        Dim kikou As String
        Dim k_left, k_right As String
        Dim Index As String
        Dim k_retu As String
        Dim kigou_f As Boolean

        ' Each pass replaces the first "√" and the number after it, then SQRT_NEXT restarts the
        ' scan on the new text.
        Do While InStr(1, strX, "√") > 0
            max = Len(strX)

            '---  演算記号を検索
            For i = 1 To max
                kikou = Mid(strX, i, 1)
                If kikou = "√" Then


                    Index = ""
                    ' Everything before "√" is kept as it is, so no walk to the left is needed.
                    k_left = Mid(strX, 1, i - 1)
                    k_retu = ""

                    ' The number ends at the next operator or at the end of the text. In "1+√9*2"
                    ' Index is "9", Math.Sqrt gives 3 and Str makes " 3", so the rebuilt text is
                    ' "1+3*2".
                    For j = i + 1 To max
                        k_right = Mid(strX, j, 1)
                        kigou_f = False
                        For k = 0 To SP_kigou_n
                            If SP_kigou(k) = k_right Then
                                kigou_f = True
                                Exit For
                            End If
                        Next k
                        ' A sign just after "√" belongs to the number, e.g. "√-4" from a bracket.
                        ' Sqrt gives NaN for it, which Calc_0 reads as 0.
                        If j = i + 1 And (k_right = "-" Or k_right = "+") Then kigou_f = False
                        If kigou_f = False Or j = max Then
                            Index = Index & k_right
                        End If
                        If kigou_f = True Or j = max Then

                            '---  計算します
                            Index = Str(System.Math.Sqrt(Index))
                            ' At the end of the text nothing follows; otherwise k_retu starts at
                            ' the operator that ended the number.
                            If j = max Then

                                k_retu = ""
                            Else

                                k_retu = Mid(strX, j)
                            End If
                            Dim tmp_max As String

                            tmp_max = k_left & Index & k_retu
                            tmp_max = Trim(tmp_max)
                            strX = ""

                            max = Len(tmp_max)

                            ' Removing spaces drops the leading space that Str puts before a
                            ' positive root.
                            For k = 1 To max
                                kikou = Mid(tmp_max, k, 1)
                                If kikou <> " " Then
                                    strX = strX & Mid(tmp_max, k, 1)
                                End If
                            Next k

                            GoTo SQRT_NEXT
                        End If
                    Next j
                End If
            Next
SQRT_NEXT:
        Loop

        Calc_Sqrt = strX

    End Function

    '=============================================================================
    ' 機能      :  基本書式の入力チェック
    ' 
    ' 引数      :  In_str       I/  文字列
    '              err_mes      I/  エラーメッセージ
    ' 
    ' 機能説明  :  
    ' 
    ' 備考      :  
    '=============================================================================
    Public Sub Check_kihon_syosiki(ByRef In_str As String, ByRef err_mes As String)
        Dim i As Integer
        Dim Find_start As Integer
        Dim space_bt As String
        Dim hantei1, hantei2 As Integer

        ' At most one problem is reported; an empty err_mes means every check passed.
        err_mes = ""

        '---  フリーデータ入力項目の先頭は@(固定)
        If InStr(1, In_str, "@") <> 0 Then

            '---  先頭位置を求める
            Find_start = InStr(1, In_str, "@")

            '---  すぐ前の文字が/(ｽﾗｯｼｭ)かチェック
            If Find_start > 1 Then
                ' Only the first "@" is checked: it must not open the text and must follow "/".
                space_bt = Mid(In_str, Find_start - 1, 1)
                If space_bt = "/" Then

                Else
                    err_mes = "適応外：＠の前は/(ｽﾗｯｼｭ)が必須です"
                    Exit Sub
                End If
            Else
                err_mes = "適応外：＠の前は/(ｽﾗｯｼｭ)が必須です"
                Exit Sub
            End If

        End If

        '---  ()の数が合っているのかを調べてみます

        If InStr(1, In_str, ")") <> 0 Or _
           InStr(1, In_str, "(") <> 0 Then
            hantei1 = 0
            hantei2 = 0
            ' The counts of "(" and ")" are compared.
            For i = 1 To Len(In_str)
                space_bt = Mid(In_str, i, 1)

                If space_bt = "(" Then
                    hantei1 = hantei1 + 1
                End If
                If space_bt = ")" Then
                    hantei2 = hantei2 + 1
                End If

            Next

            If hantei1 <> hantei2 Then

                err_mes = "括弧の数が合いません"
                Exit Sub

            End If


        End If

        '---  2014.5.21　FINE基本書式に/(ｽﾗｯｼｭ)があるとｽﾗｯｼｭ+②文字で判断するので使われている文字はNG
        If InStr(1, In_str, "..") <> 0 Then
            ' The tests run in this order and stop at the first match, so only the earliest listed
            ' pattern is reported. "*-" and "/-" are not rejected; Calc_0 folds that minus into
            ' the next number, so "2*-3" gives -6.
            err_mes = "ﾋﾟﾘｵﾄﾞがﾀﾞﾌﾞｯﾃﾏｽ"
        ElseIf InStr(1, In_str, ",") <> 0 Then
            err_mes = "式中にｶﾝﾏがあります"
        ElseIf InStr(1, In_str, "+*") <> 0 Then
            err_mes = "+*適応外演算子"
        ElseIf InStr(1, In_str, "+/") <> 0 Then
            err_mes = "+/適応外演算子"
        ElseIf InStr(1, In_str, "-*") <> 0 Then
            err_mes = "-*適応外演算子"
        ElseIf InStr(1, In_str, "-/") <> 0 Then
            err_mes = "-/適応外演算子"
        ElseIf InStr(1, In_str, "**") <> 0 Then
            err_mes = "**適応外演算子"
        ElseIf InStr(1, In_str, "*+") <> 0 Then
            err_mes = "*+適応外演算子"
        ElseIf InStr(1, In_str, "*/") <> 0 Then
            err_mes = "*/適応外演算子"
        ElseIf InStr(1, In_str, "//") <> 0 Then
            err_mes = "//適応外演算子"
        ElseIf InStr(1, In_str, "/+") <> 0 Then
            err_mes = "/+適応外演算子"
        ElseIf InStr(1, In_str, "/*") <> 0 Then
            err_mes = "/*適応外演算子"
        End If

    End Sub

    '=============================================================================
    ' 機能      :  前詰め処理
    ' 
    ' 引数      :  
    '　           :  ByVal y_n As Integer 要素数
    '　           :  ByVal y()As String 一旦文字に変換された要素(0～n)
    '              
    ' 機能説明  :  要素のスペース抜き(前詰)
    ' 
    ' 備考      :  
    '=============================================================================
    Public Function Calc_mae_tume() As String
        Dim i As Integer
        Dim y2() As String
        Dim j As Int16
        Dim strX As String

        strX = ""
        ' A y_n below 0 means an empty list, so nothing is copied.
        If y_n < 0 Then
            GoTo FINISH
        End If
        ReDim y2(y_n)
        j = 0
        ' Non-blank slots move to the front in their order, so "5","-2","","*","3" becomes
        ' "5","-2","*","3" with y_n = 3.
        For i = 0 To y_n
            If Len(Trim(y_s(i))) > 0 Then
                y2(j) = y_s(i)
                j = j + 1
            End If
        Next
        y_n = j - 1
        ' When every slot was blank, y_n stays -1 and y_s keeps its old contents; loops 0 To y_n
        ' then do not run.
        If y_n < 0 Then GoTo FINISH
        ReDim y_s(y_n)
        For i = 0 To y_n
            y_s(i) = y2(i)
        Next
FINISH:
        Calc_mae_tume = strX
    End Function

    '=============================================================================
    ' 機能      :  要素に分解処理
    ' 
    ' 引数      :  ByVal in_data As String 演算元
    ' 
    ' 機能説明  :  演算する為の｛＋－×÷（）因数分解｝を行う
    ' 
    ' 備考      :  
    '=============================================================================
    Private Sub Youso_Bunkai(ByRef in_data)

        Dim buf, i, Max, k, moji, j, ChrKbn As Object

        '===== 全体のα数と演算子の数を標準化して読み取る =====
        y_n = 0
        ' n operator characters split the text into at most 2n+1 tokens, so y_n = 2n is a large
        ' enough upper index; "5-2*3" has 2 operators and gets y_s(0 To 4).
        Max = Len(in_data)

        For i = 1 To Max
            moji = Mid(in_data, i, 1)
            For k = 0 To SP_kigou_n
                If SP_kigou(k) = moji Then
                    ChrKbn = 1
                    y_n = y_n + 1
                End If
            Next k
        Next i
        y_n = y_n * 2

        ReDim y_s(y_n)
        '===== 要素に分解 =====
        If y_n = 0 Then
            ' With no operator, the whole text is one token.
            y_s(0) = in_data
        Else
            buf = ""
            j = 0
            For i = 1 To Max
                moji = Mid(in_data, i, 1)

                ChrKbn = 0
                For k = 0 To SP_kigou_n
                    If moji = SP_kigou(k) Then

                        ' An operator first stores the characters collected so far as one token,
                        ' then becomes a token of its own. "." is not in SP_kigou, so decimals
                        ' stay whole.
                        If Len(buf) > 0 Then
                            y_s(j) = Trim(CType(buf, String))
                            j = j + 1

                            buf = ""
                        End If
                        ChrKbn = 1
                        y_s(j) = Trim(CType(moji, String))
                        j = j + 1
                        Exit For
                    Else
                        ChrKbn = 0
                    End If
                Next k

                ' The last character is added to buf even when it is an operator, but buf is
                ' stored only when that character was not one. A trailing operator therefore
                ' yields only its own token.
                If ChrKbn = 0 Or i = Max Then
                    buf = buf & moji
                End If

                If ChrKbn = 0 And i = Max Then
                    y_s(j) = Trim(CType(buf, String))
                End If
            Next i
        End If
    End Sub

    '=============================================================================
    ' 機能      :  演算子の記号チェック処理
    ' 
    ' 引数      :  
    ' 
    ' 機能説明  :  演算子の記号の配列チェック
    ' 
    ' 備考      :  
    '=============================================================================
    Public Sub Set_kigou()
        ' Nine slots, 0 to 8; slot 7 is not assigned, so no character matches it.
        SP_kigou_n = 8
        ReDim SP_kigou(SP_kigou_n)
        ' "^" is not an operator here, so Youso_Bunkai would keep it inside a token; powers are
        ' rewritten before the text is split.
        SP_kigou(0) = "+" : SP_kigou(1) = "-" : SP_kigou(2) = "*"
        SP_kigou(3) = "/" : SP_kigou(4) = "(" : SP_kigou(5) = ")"
        SP_kigou(6) = "=" : SP_kigou(8) = "√"

    End Sub


End Module
