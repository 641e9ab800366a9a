' Reads a line-based input file record by record and collects each member group's footing
' placement, column size and beam codes and levels into module-level fields, then calls Rc_Fnd to
' work out the footing's reinforcement. A 区分番号 record opens each group: it clears the shared
' fields through Data_Clr and decides whether the group is processed. The koujo flag then
' suppresses the group's later placement lines when the group is skipped. Rc_Fnd is called on each
' beam placement line, so the footing and column lines must come before it for their values to be
' set when the call is made.
Partial Module Module_Calc_Rc_Fnd

    Dim err_string As String = ""

    '[フーチング 主要断面計算書(function-5,42)]
    Dim no As String = "" '符号           
    Dim sou1 As String = "", sou2 As String = "" '層①,②
    Dim com As String = "", bai As String = "" '部材名, コメント
    Dim kbn As String = "" '区分
    Dim fug As String = "" '基礎の符号       
    Dim fdf As String = "" '基礎のレベル

    Dim cfu As String = "" '柱の符号         
    Dim cdx As String = "", cdy As String = "" '柱のサイズ
    Dim c_dx, c_dy As Double '柱のサイズ(mm→m)

    Dim gnm(3) As String '梁の符号(1-4)    
    Dim glv(3) As Double '梁のレベル [m]
    Dim gbb(3) As Double '梁の上巾_mm
    Dim gdd(3) As Double '梁のはね出し_mm

    '通し符号の変数宣言
    Dim Dhp_t As String = "" '符号
    Dim Dhp_k As String = "" '区分
    Dim Dhp_z As String = "" '柱符号
    Dim Dhp_p As String = "" '床=1,基礎=0
    Dim Dhp_x As String = "" '検討方向
    Dim Dhp_y As String = "" '検討方向

    Dim df_lvl As Double '基礎天端レベル
    Dim stc_t, sai_t As Double '設定ピッチ,差異（指示－設定）

    Dim cig_w As Double
    '
    'フーチング配筋計算を行う
    '
    '■[フーチング 主要断面計算書(function-5,42)]
    Public Sub Calc_Rc_Fnd(ByVal In_case As String, _
                            ByVal koj_kbn As String, _
                            ByVal inp_path As String, _
                            ByVal err_path As String)

        ' An empty case name ends the run before any file is touched.
        If Len(In_case) <= 0 Then Exit Sub

        ' Deletes an old error file so messages start fresh, and a missing or zero-length input
        ' file ends the run.
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        If FileLen(inp_path) <= 0 Then Exit Sub
        FileOpen(131, err_path, OpenMode.Output)
        Dim kbn_title As String = ""
        ' When koj_kbn is blank the title stays empty, otherwise the trimmed text is wrapped in ≪
        ' ≫.
        If Len(Trim(koj_kbn)) > 0 Then kbn_title = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        If In_case = "一連" Then
            err_string = "■■■" & kbn_title & Rcichiren_nam(0) & "ｴﾗｰﾒｯｾｰｼﾞ"
        ElseIf In_case = "個別" Then
            err_string = "■■■" & kbn_title & Rckobetu_nam(0) & "ｴﾗｰﾒｯｾｰｼﾞ"
        Else
            Exit Sub
        End If
        PrintLine(111, err_string)
        ' Items.Add returns the new index, so selecting it keeps the latest message in view.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)

        FileOpen(1, inp_path, OpenMode.Input)

        Dim Itemax As Integer = 40
        Dim item(Itemax) As Object
        Dim koujo As Boolean = False '工場生産品のとき=32/2020

        Do Until EOF(1)

            Dim buf As String = LineInput(1)
            ' Re-creating the array each line stops fields from a longer earlier line carrying
            ' over.
            ReDim item(Itemax)
            Call Line_Analysis_IO(buf, item, Itemax)

            ' A header record starts a new member group, so every per-group field is cleared
            ' first.
            If InStr(buf, "区分番号") <> 0 Then
                '書き込み変数の初期化
                Call Data_Clr()

                no = item(2)
                ' koujo is reset for each group; once true, the group's placement lines are
                ' ignored until the next header.
                koujo = False
                If Len(Trim(CStr(item(4)))) > 0 Then
                    If Mid((item(4)), 1, 1) = "×" Then
                        '(削除)部材のコメントの上欄に"×"が入っているとき=32/2020
                        koujo = True
                        GoTo Rc_next
                    End If
                End If

                ' With a blank member code the group only gets a warning, keeps its cleared fields
                ' and is still processed, since koujo stays false.
                If Len(Trim(CStr(item(3)))) <= 0 Then
                    err_string = "war: 部材符号が空白です。◆" & no
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Else
                    com = item(4) '部材名
                    sou1 = item(5)
                    sou2 = item(6)
                    bai = item(7)
                    kbn = item(8)
                    '一連時、対象以外のとき飛ばす
                    If Trim(koj_kbn) <> Trim(kbn) Then
                        koujo = True: GoTo Rc_next
                    End If
                End If


            ElseIf Not (koujo) And InStr(buf, "基礎配置") <> 0 Then
                fug = item(2)
                fdf = item(3)

            ElseIf Not (koujo) And InStr(buf, "柱配置") <> 0 Then

                cfu = item(2)
                cdx = item(3)
                cdy = item(4)
                ' Converts sizes from mm to m, e.g. 600 becomes 0.6.
                c_dx = Val(cdx) * 0.001
                c_dy = Val(cdy) * 0.001

                ' The line's sizes are replaced by the first entries of Col_Rc_Bb and Col_Rc_Dd
                ' after Col_Ele_Get looks up the column code.
                Col_Ele_Get(cfu, "", "")
                cdx = Col_Rc_Bb(0)
                cdy = Col_Rc_Dd(0)
                c_dx = Val(cdx) * 0.001
                c_dy = Val(cdy) * 0.001

            ElseIf Not (koujo) And InStr(buf, "梁配置") <> 0 Then

                ' Each beam takes four fields (code, level, width, depth), its code at 2, 6, 10, 14
                ' and its level in the next field.
                gnm(0) = item(2)
                ' Beam levels go from mm to m, e.g. 1500 becomes 1.5.
                glv(0) = Val(item(3)) * 0.001
                gnm(1) = item(6)
                glv(1) = Val(item(7)) * 0.001
                gnm(2) = item(10)
                glv(2) = Val(item(11)) * 0.001
                gnm(3) = item(14)
                glv(3) = Val(item(15)) * 0.001

                ' Rc_Fnd runs with whatever group fields have been read so far.
                Call Rc_Fnd(In_case)

            End If
Rc_next:
        Loop

        FileClose(1)
        FileClose(131)

    End Sub

    ''' <summary>
    ''' Resets every per-group field; ReDim gives fresh four-element arrays, so gbb and gdd, never
    ''' filled here, stay zero.
    ''' </summary>
    Private Sub Data_Clr()

        no = ""
        sou1 = ""
        sou2 = ""
        com = ""
        bai = ""
        kbn = ""
        fug = ""
        fdf = ""
        cfu = ""
        cdx = ""
        cdy = ""

        c_dx = 0.0#
        c_dy = 0.0#

        ReDim gnm(3)
        ReDim glv(3)
        ReDim gbb(3)
        ReDim gdd(3)

    End Sub

End Module
