' Automatic sizing of the column panel-zone diaphragm plates shown in DataGridView2, plus a reset
' that removes those plate results. The auto-calculation reads every member row whose column 2 is
' filled and turns each row into two level slots. It then groups slots whose levels lie within
' Daiya_PL_max_jyo of each other into one plate, working from the outermost levels toward a
' midpoint. It asks Set_Panel_PL for a thickness from the Standard_kouhan_atu table, rebuilds the
' grid with plate type, thickness, material and size, and calls Calc_Keisan. The reset keeps only
' the member columns, rewrites the grid and calls Put_Data.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole panel-zone calculation. The slot arrays are local, and the column-18 marker
    ''' strings ("top", "down", "wk_top", "wk_down", "jyuuzoku") record which slots are already
    ''' claimed, so each later search skips them.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        smsg = "<ﾊﾟﾈﾙｿﾞｰﾝ>を自動計算します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Dim Jikkou As Boolean

        Jikkou = False

        ' Only Yes proceeds; No and Cancel both lead to the abort message below.
        If ans = MsgBoxResult.Yes Then
            Jikkou = True
        End If

        Dim ii As Integer
        Dim jj As Integer
        Dim kk As Integer

        Dim Fuzoku_Col_Count As Integer
        Dim Fuzoku_Col_Name() As String     '部材名_
        Dim Fuzoku_Col_AN1() As String
        Dim Fuzoku_Col_KO() As String     '工
        Dim Fuzoku_Col_1() As String     '①
        Dim Fuzoku_Col_2() As String     '部材略称
        Dim Fuzoku_Col_3() As String     '加工
        Dim Fuzoku_Col_4() As String     '名称
        Dim Fuzoku_Col_5() As String     'L
        Dim Fuzoku_Col_6() As String     '材質
        Dim Fuzoku_Col_7() As String     'force_kijyun
        Dim Fuzoku_Col_8() As String     '数量
        Dim Fuzoku_Col_9() As String
        Dim Fuzoku_Col_10() As String

        Dim Sen_Mei As String
        Dim Sen_Atu As Double
        Dim Sen_w As Double
        Dim Sen_W1 As Double
        Dim Sen_W2 As Double
        Dim Sen_Mei_2 As String


        Dim Col_Flange_t As Double
        Dim Col_Flange_t_0 As Double
        Dim Col_Flange_t_1 As Double
        Dim Col_Web_t As Double
        Dim Col_B As Double
        Dim Col_H As Double

        Dim MAX_Fuzoku_Col_Count As Integer
        Dim MAX_Fuzoku_Col_Name() As String
        Dim MAX_Fuzoku_Col_AN1() As String
        Dim MAX_Fuzoku_Col_KO() As String
        Dim MAX_Fuzoku_Col_1() As String       '①
        Dim MAX_Fuzoku_Col_2() As String     '部材略称
        Dim MAX_Fuzoku_Col_3() As String     '加工
        Dim MAX_Fuzoku_Col_4() As String     '名称
        Dim MAX_Fuzoku_Col_5() As String     'L
        Dim MAX_Fuzoku_Col_6() As String     '材質
        Dim MAX_Fuzoku_Col_7() As String     'force_kijyun
        Dim MAX_Fuzoku_Col_8() As String     '数量
        Dim MAX_Fuzoku_Col_9() As String
        Dim MAX_Fuzoku_Col_10() As String
        Dim MAX_Fuzoku_Col_11() As String        'ﾀﾞｲﾔ種類
        Dim MAX_Fuzoku_Col_12() As Double        'ﾀﾞｲﾔ寸法Ｘ
        Dim MAX_Fuzoku_Col_13() As Double        'ﾀﾞｲﾔ寸法Ｙ
        Dim MAX_Fuzoku_Col_14() As Double        'PL厚
        Dim MAX_Fuzoku_Col_15() As Double        'PL上側
        Dim MAX_Fuzoku_Col_16() As Double        'PL下側
        Dim MAX_Fuzoku_Col_17() As String        'ﾀﾞｲﾔ材質
        Dim MAX_Fuzoku_Col_18() As String        'PL配置　上下

        Dim bw00 As Double

        Dim top_Pl As Integer
        Dim dw00 As Integer
        Dim bot_Pl As Integer

        Dim Longl As Boolean
        Dim Loop_max As Integer
        Dim Clf_dan As Integer
        Dim Hit_flag As Boolean
        Dim Kouchiku_Mode As Boolean

        If Jikkou = False Then
            smsg = "自動計算を中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '各部材の数を確認
        Fuzoku_Col_Count = 0
        ' Counts the rows that have a column-2 value, then turns the count into an upper array
        ' bound. Three such rows give a bound of 2. With no such rows the bound stays 0, so every
        ' array still gets one empty element.
        For ii = 0 To Me.DataGridView2.RowCount - 1 Step 1
            If Len(VB.Trim(DataGridView2.Item(2, ii).Value)) > 0 Then '加工略称なら
                Fuzoku_Col_Count = Fuzoku_Col_Count + 1
            End If
        Next ii
        If Fuzoku_Col_Count > 0 Then
            Fuzoku_Col_Count = Fuzoku_Col_Count - 1
        End If

        '各部材の寸法を変数へ
        ReDim Fuzoku_Col_Name(Fuzoku_Col_Count)     '部材名称
        ReDim Fuzoku_Col_AN1(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_KO(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_1(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_2(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_3(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_4(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_5(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_6(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_7(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_8(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_9(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_10(Fuzoku_Col_Count)

        kk = 0
        ' Packs the qualifying rows densely through kk, skipping rows whose column 2 is blank, so
        ' index kk no longer matches the grid row index.
        For ii = 0 To Me.DataGridView2.RowCount - 1 Step 1
            If Len(VB.Trim(DataGridView2.Item(2, ii).Value)) > 0 Then '加工略称なら
                Fuzoku_Col_Name(kk) = Trim(DataGridView2.Item(0, ii).Value)    'No
                Fuzoku_Col_AN1(kk) = Trim(DataGridView2.Item(1, ii).Value)    '部材記号
                Fuzoku_Col_KO(kk) = Trim(DataGridView2.Item(2, ii).Value) '工
                Fuzoku_Col_1(kk) = Trim(DataGridView2.Item(3, ii).Value)    '①
                Fuzoku_Col_2(kk) = Trim(DataGridView2.Item(4, ii).Value)    '部材略称
                Fuzoku_Col_3(kk) = Trim(DataGridView2.Item(5, ii).Value)    '加工
                Fuzoku_Col_4(kk) = Trim(DataGridView2.Item(6, ii).Value)    '名称
                Fuzoku_Col_5(kk) = Trim(DataGridView2.Item(7, ii).Value)    'L
                Fuzoku_Col_6(kk) = Trim(DataGridView2.Item(8, ii).Value)    '材質
                Fuzoku_Col_7(kk) = Trim(DataGridView2.Item(9, ii).Value)    'force_kijyun
                Fuzoku_Col_8(kk) = Trim(DataGridView2.Item(10, ii).Value)    '数量
                Fuzoku_Col_9(kk) = Trim(DataGridView2.Item(11, ii).Value)
                Fuzoku_Col_10(kk) = Trim(DataGridView2.Item(12, ii).Value)
                kk = kk + 1
            End If
        Next ii

        ' Each member row gets two slots: the even slot carries the row's data and the odd slot is
        ' a blank companion row. With a bound of 2 this gives 2*2+1 = 5, which is slots 0 to 5,
        ' six in all.
        MAX_Fuzoku_Col_Count = Fuzoku_Col_Count * 2 + 1

        ReDim MAX_Fuzoku_Col_Name(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_AN1(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_KO(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_1(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_2(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_3(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_4(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_5(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_6(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_7(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_8(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_9(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_10(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_11(MAX_Fuzoku_Col_Count)

        ' Per slot, column 14 is the plate thickness, 15 the upper level, 16 the lower level, and
        ' 18 the marker. Columns 11, 12, 13 and 17 are filled only for slots that end with a
        ' positive thickness.
        ReDim MAX_Fuzoku_Col_14(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_12(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_13(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_15(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_16(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_17(MAX_Fuzoku_Col_Count)
        ReDim MAX_Fuzoku_Col_18(MAX_Fuzoku_Col_Count)

        Sen_Atu = 0
        Sen_w = 0
        Sen_W1 = 0
        Sen_W2 = 0
        Sen_Mei = ""
        Sen_Mei_2 = ""
        ' Col_Flange_t_0 is the thickness floor for the outer (top and bottom) plates and
        ' Col_Flange_t_1 the floor for intermediate ones. Each stays at the column flange
        ' thickness only when its condition string contains "柱ﾌﾗﾝｼﾞ厚以上"; otherwise it is 0 and
        ' imposes no floor.
        Col_Flange_t_0 = Me.Col_Flange_t
        Col_Flange_t_1 = Me.Col_Flange_t
        Col_Flange_t = Me.Col_Flange_t
        Col_Web_t = Me.Col_Web_t
        Col_B = Me.Col_Bx
        Col_H = Me.Col_By

        If InStr(1, soto_Daiya_PL_jyo, "柱ﾌﾗﾝｼﾞ厚以上") <> 0 Then
        Else
            Col_Flange_t_0 = 0
        End If

        If InStr(1, uchi_Daiya_PL_jyo, "柱ﾌﾗﾝｼﾞ厚以上") <> 0 Then
        Else
            Col_Flange_t_1 = 0
        End If

        kk = 0
        For ii = 0 To Fuzoku_Col_Count Step 1

            MAX_Fuzoku_Col_Name(ii * 2) = Fuzoku_Col_Name(ii)
            MAX_Fuzoku_Col_Name(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_AN1(ii * 2) = Fuzoku_Col_AN1(ii)
            MAX_Fuzoku_Col_AN1(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_KO(ii * 2) = Fuzoku_Col_KO(ii)
            MAX_Fuzoku_Col_KO(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_1(ii * 2) = Fuzoku_Col_1(ii)
            MAX_Fuzoku_Col_1(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_2(ii * 2) = Fuzoku_Col_2(ii)
            MAX_Fuzoku_Col_2(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_3(ii * 2) = Fuzoku_Col_3(ii)
            MAX_Fuzoku_Col_3(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_4(ii * 2) = Fuzoku_Col_4(ii)
            MAX_Fuzoku_Col_4(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_5(ii * 2) = Fuzoku_Col_5(ii)
            MAX_Fuzoku_Col_5(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_6(ii * 2) = Fuzoku_Col_6(ii)
            MAX_Fuzoku_Col_6(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_7(ii * 2) = Fuzoku_Col_7(ii)
            MAX_Fuzoku_Col_7(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_8(ii * 2) = Fuzoku_Col_8(ii)
            MAX_Fuzoku_Col_8(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_9(ii * 2) = Fuzoku_Col_9(ii)
            MAX_Fuzoku_Col_9(ii * 2 + 1) = ""

            MAX_Fuzoku_Col_10(ii * 2) = Fuzoku_Col_10(ii)
            MAX_Fuzoku_Col_10(ii * 2 + 1) = ""

            ' Calc_Koz_Section fills the Sen_* values ByRef from the row's column-2 code. Sen_W2
            ' and Sen_Atu are scaled by 1000 below to match the levels read from column 5.
            Call Calc_Koz_Section(MAX_Fuzoku_Col_KO(ii * 2), Sen_Mei, Sen_Atu, Sen_w, Sen_W1, Sen_W2, Sen_Mei_2)

            ' The even slot spans from the column-5 level down by Sen_W2*1000. The odd slot sits
            ' Sen_Atu*1000 below that level and is Sen_W2*1000 tall. Example: level 500, Sen_Atu
            ' 0.6 and Sen_W2 0.019 give an even slot from 481 to 500 and an odd slot from -100 to
            ' -81.
            MAX_Fuzoku_Col_14(ii * 2) = Sen_W2 * 1000
            MAX_Fuzoku_Col_14(ii * 2 + 1) = MAX_Fuzoku_Col_14(ii)

            MAX_Fuzoku_Col_15(ii * 2) = Val(MAX_Fuzoku_Col_3(ii * 2))
            MAX_Fuzoku_Col_16(ii * 2) = Val(MAX_Fuzoku_Col_3(ii * 2)) - Sen_W2 * 1000

            MAX_Fuzoku_Col_16(ii * 2 + 1) = Val(MAX_Fuzoku_Col_3(ii * 2)) - Sen_Atu * 1000

            MAX_Fuzoku_Col_15(ii * 2 + 1) = Val(MAX_Fuzoku_Col_16(ii * 2 + 1)) + Sen_W2 * 1000

        Next ii

        '一番上の梁の位置を　梁せいと梁下添へ（３Ｄ）

        Dim top_gen As Double
        Dim top_syita As Double

        top_gen = -999999
        top_syita = -999999

        ' Picks the slot with the highest upper level. The strict > keeps the lowest index on
        ' ties, and the -999999 start means a slot is found whenever any level exceeds it.
        For kk = 0 To MAX_Fuzoku_Col_Count Step 1
            If MAX_Fuzoku_Col_15(kk) > top_gen Then
                top_Pl = kk
                top_gen = MAX_Fuzoku_Col_15(kk)
                top_syita = MAX_Fuzoku_Col_16(kk)
            End If
        Next kk
        MAX_Fuzoku_Col_18(top_Pl) = "top"


        '一番下の梁の位置を　梁せいと梁下添へ（３Ｄ）

        Dim bot_gen As Double
        Dim bot_syita As Double

        bot_gen = 999999
        bot_syita = 999999

        ' Picks the slot with the lowest lower level among all slots except the one just marked
        ' "top".
        For kk = 0 To MAX_Fuzoku_Col_Count Step 1
            If MAX_Fuzoku_Col_18(kk) = "top" Then
            ElseIf MAX_Fuzoku_Col_16(kk) < bot_syita Then
                dw00 = kk
                bot_gen = MAX_Fuzoku_Col_15(kk)
                bot_syita = MAX_Fuzoku_Col_16(kk)
            End If
        Next kk
        MAX_Fuzoku_Col_18(dw00) = "down"


        Dim bot_pos As Double
        Dim PL_sa As Double
        Dim PL_atu As Double

        ' Every other slot whose lower level is within Daiya_PL_max_jyo of the top level is
        ' absorbed into the top plate, and top_syita drops to the lowest such lower level.
        ' Example: top 500, lower levels 481 and 475, limit 30: both are absorbed and top_syita
        ' becomes 475.
        For kk = 0 To MAX_Fuzoku_Col_Count Step 1
            If kk = top_Pl Then
            ElseIf System.Math.Abs(top_gen - MAX_Fuzoku_Col_16(kk)) <= Daiya_PL_max_jyo Then
                MAX_Fuzoku_Col_18(kk) = "jyuuzoku"
                If top_syita > MAX_Fuzoku_Col_16(kk) Then
                    top_syita = MAX_Fuzoku_Col_16(kk)
                End If
            End If
        Next kk

        ' PL_sa is the height the top plate must cover, 25 in the example above. PL_atu is reset
        ' to 0 so that a failed lookup leaves 0.
        PL_sa = System.Math.Abs(top_gen - top_syita)
        PL_atu = 0

        ' If no table size fits, PL_atu stays 0. That slot then ends with zero thickness, and its
        ' plate cells are written blank.
        Call Set_Panel_PL(PL_sa, Col_Flange_t_0, Daiya_PL_min_jyo, Daiya_PL_siz_up_jyo, PL_atu, Sen_Mei_2)
        MAX_Fuzoku_Col_14(top_Pl) = PL_atu
        ' The top plate hangs down from top_gen by its chosen thickness.
        MAX_Fuzoku_Col_16(top_Pl) = top_gen - MAX_Fuzoku_Col_14(top_Pl)

        '2 PL 目

        For kk = MAX_Fuzoku_Col_Count To 0 Step -1
            If kk = dw00 Then
            ElseIf System.Math.Abs(MAX_Fuzoku_Col_15(kk) - bot_syita) <= Daiya_PL_max_jyo Then
                MAX_Fuzoku_Col_18(kk) = "jyuuzoku"
                If bot_gen < MAX_Fuzoku_Col_15(kk) Then
                    bot_gen = MAX_Fuzoku_Col_15(kk)
                End If
            End If
        Next kk
        MAX_Fuzoku_Col_15(dw00) = bot_gen
        PL_sa = System.Math.Abs(bot_gen - bot_syita)
        PL_atu = 0

        Call Set_Panel_PL(PL_sa, Col_Flange_t_0, Daiya_PL_min_jyo, Daiya_PL_siz_up_jyo, PL_atu, Sen_Mei_2)
        MAX_Fuzoku_Col_14(dw00) = PL_atu
        ' The bottom plate rests on bot_syita and extends up by its chosen thickness. This
        ' replaces the provisional bot_gen stored a few lines above.
        MAX_Fuzoku_Col_15(dw00) = bot_syita + MAX_Fuzoku_Col_14(dw00)

        '中間の梁から

        bot_pos = MAX_Fuzoku_Col_15(top_Pl) - (MAX_Fuzoku_Col_15(top_Pl) - MAX_Fuzoku_Col_16(dw00)) / 2
        Longl = True
        Loop_max = 50
        Clf_dan = 0

        ' First pass. It repeatedly takes the highest unclaimed slot whose upper level is at or
        ' above bot_pos, marks it "wk_top", absorbs nearby slots below it, and sizes it with the
        ' intermediate-plate floor.
        Do While Longl = True
            top_gen = -999999
            top_syita = -999999
            Hit_flag = False

            ' A slot is skipped when it already has any marker or when its upper level is below
            ' bot_pos; those slots are left for the second pass.
            For kk = 0 To MAX_Fuzoku_Col_Count Step 1
                If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                ElseIf MAX_Fuzoku_Col_15(kk) < bot_pos Then
                ElseIf MAX_Fuzoku_Col_15(kk) > top_gen Then
                    top_Pl = kk
                    top_gen = MAX_Fuzoku_Col_15(kk)
                    top_syita = MAX_Fuzoku_Col_16(kk)
                    Hit_flag = True
                End If
            Next kk

            If Hit_flag = True Then
                MAX_Fuzoku_Col_18(top_Pl) = "wk_top"

                For kk = 0 To MAX_Fuzoku_Col_Count Step 1
                    If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                    ElseIf kk = top_Pl Then
                    ElseIf System.Math.Abs(top_gen - MAX_Fuzoku_Col_16(kk)) <= Daiya_PL_max_jyo Then
                        MAX_Fuzoku_Col_18(kk) = "jyuuzoku"
                        If top_syita > MAX_Fuzoku_Col_16(kk) Then
                            top_syita = MAX_Fuzoku_Col_16(kk)
                        End If
                    End If
                Next kk

                PL_sa = System.Math.Abs(top_gen - top_syita)
                PL_atu = 0

                Call Set_Panel_PL(PL_sa, Col_Flange_t_1, Daiya_PL_min_jyo, Daiya_PL_siz_up_jyo, PL_atu, Sen_Mei_2)
                MAX_Fuzoku_Col_14(top_Pl) = PL_atu
                MAX_Fuzoku_Col_16(top_Pl) = top_gen - MAX_Fuzoku_Col_14(top_Pl)

            End If

            ' The loop continues while this pass found a slot and at least one slot is still
            ' unmarked. It ends as soon as a pass finds nothing.
            If Hit_flag = False Then
                Longl = False
            Else
                For kk = 0 To MAX_Fuzoku_Col_Count Step 1
                    Longl = False
                    If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                    Else
                        Longl = True
                        Exit For
                    End If
                Next kk
            End If

            ' Clf_dan is checked after it is incremented, so each loop runs at most 51 times even
            ' if slots remain unclaimed.
            Clf_dan = Clf_dan + 1
            If Clf_dan > Loop_max Then
                Exit Do
            End If
        Loop

        '２　PL　目

        Clf_dan = 0

        Longl = True
        ' Second pass. It takes the lowest unclaimed slot whose lower level is at or below
        ' bot_pos, marks it "wk_down", absorbs slots whose upper level is near its lower level,
        ' and builds the plate upward from there.
        Do While Longl = True
            bot_gen = 999999
            bot_syita = 999999
            Hit_flag = False
            ' The scan runs from the highest index down with a strict <, so on equal lower levels
            ' the highest index wins.
            For kk = MAX_Fuzoku_Col_Count To 0 Step -1
                If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                ElseIf MAX_Fuzoku_Col_16(kk) > bot_pos Then
                ElseIf MAX_Fuzoku_Col_16(kk) < bot_syita Then
                    bot_Pl = kk
                    bot_gen = MAX_Fuzoku_Col_15(kk)
                    bot_syita = MAX_Fuzoku_Col_16(kk)
                    Hit_flag = True
                End If
            Next kk

            If Hit_flag = True Then
                MAX_Fuzoku_Col_18(bot_Pl) = "wk_down"

                For kk = MAX_Fuzoku_Col_Count To 0 Step -1
                    If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                    ElseIf kk = bot_Pl Then
                    ElseIf System.Math.Abs(MAX_Fuzoku_Col_15(kk) - bot_syita) <= Daiya_PL_max_jyo Then
                        MAX_Fuzoku_Col_18(kk) = "jyuuzoku"
                        If bot_gen < MAX_Fuzoku_Col_15(kk) Then
                            bot_gen = MAX_Fuzoku_Col_15(kk)
                        End If
                    End If
                Next kk

                PL_sa = System.Math.Abs(bot_gen - bot_syita)
                PL_atu = 0


                Call Set_Panel_PL(PL_sa, Col_Flange_t_1, Daiya_PL_min_jyo, Daiya_PL_siz_up_jyo, PL_atu, Sen_Mei_2)
                MAX_Fuzoku_Col_14(bot_Pl) = PL_atu
                MAX_Fuzoku_Col_15(bot_Pl) = bot_syita + MAX_Fuzoku_Col_14(bot_Pl)

            End If

            If Hit_flag = False Then
                Longl = False
            Else
                For kk = 0 To MAX_Fuzoku_Col_Count Step 1
                    Longl = False
                    If Len(VB.Trim(MAX_Fuzoku_Col_18(kk))) > 0 Then
                    Else
                        Longl = True
                        Exit For
                    End If
                Next kk
            End If

            Clf_dan = Clf_dan + 1
            If Clf_dan > Loop_max Then
                Exit Do
            End If
        Loop

        ' Absorbed slots carry no plate of their own. Their thickness is zeroed so that the output
        ' writes blank plate cells, and their marker is cleared.
        For kk = 0 To MAX_Fuzoku_Col_Count Step 1
            If MAX_Fuzoku_Col_18(kk) = "jyuuzoku" Then
                MAX_Fuzoku_Col_14(kk) = 0
                MAX_Fuzoku_Col_18(kk) = ""
            End If
        Next kk


        ' bw00 is the outward projection used for through-type plates. It switches to
        ' Panel_dew_ww1 once the flange thickness reaches Panel_dew_jyo.
        bw00 = Panel_dew_ww0

        If Col_Flange_t >= Panel_dew_jyo Then
            bw00 = Panel_dew_ww1
        End If


        ' Only slots with a positive thickness get a type, size and material. All other slots keep
        ' their default values.
        For kk = 0 To MAX_Fuzoku_Col_Count Step 1
            If MAX_Fuzoku_Col_14(kk) > 0 Then

                ' If the combo text contains "全て通し", every plate becomes a through-type plate.
                ' Otherwise only the slots marked "top" and "down" are through-type and the rest
                ' are inner plates.
                If InStr(1, Combo_Pan_Calc.Text, "全て通し") <> 0 Then
                    MAX_Fuzoku_Col_11(kk) = "通しﾀﾞｲﾔ"
                Else
                    If MAX_Fuzoku_Col_18(kk) = "top" Or MAX_Fuzoku_Col_18(kk) = "down" Then
                        MAX_Fuzoku_Col_11(kk) = "通しﾀﾞｲﾔ"
                    Else
                        MAX_Fuzoku_Col_11(kk) = "内ﾀﾞｲﾔ"
                    End If
                End If

                ' A through-type plate extends past the column on both sides. Example: Col_B 400
                ' and bw00 25 give 450.
                If InStr(1, MAX_Fuzoku_Col_11(kk), "通し") <> 0 Then
                    MAX_Fuzoku_Col_12(kk) = Col_B + bw00 * 2
                    MAX_Fuzoku_Col_13(kk) = Col_H + bw00 * 2
                Else
                    ' For a Col_Menber containing "H", the X size is the half-width beside the
                    ' web, (Col_B - Col_Web_t)/2, passed through Trim_Keta with 0. Example: 300
                    ' and 10 give 145. Other column types use the width inside both flanges.
                    If InStr(1, Col_Menber, "H") <> 0 Then

                        MAX_Fuzoku_Col_12(kk) = Trim_Keta((Col_B - Col_Web_t) / 2, 0)

                        MAX_Fuzoku_Col_13(kk) = Col_H - Col_Flange_t * 2
                    Else
                        MAX_Fuzoku_Col_12(kk) = Col_B - Col_Flange_t * 2
                        MAX_Fuzoku_Col_13(kk) = Col_H - Col_Flange_t * 2
                    End If
                End If

                If InStr(1, MAX_Fuzoku_Col_11(kk), "通し") <> 0 Then
                    MAX_Fuzoku_Col_17(kk) = Panel_soto_zai_jyo
                ElseIf InStr(1, MAX_Fuzoku_Col_11(kk), "内") <> 0 Then
                    MAX_Fuzoku_Col_17(kk) = Panel_uchi_zai_jyo
                End If

                ' Working markers are removed here, so only "top", "down" or an empty string
                ' reaches the grid's last column.
                If InStr(1, MAX_Fuzoku_Col_18(kk), "wk_") <> 0 Then
                    MAX_Fuzoku_Col_18(kk) = ""
                End If


            End If

        Next kk

        ' The grid is rebuilt from the slot arrays, so the blank odd slots also appear as rows.
        ' DataGrid2_Cell_X and DataGrid2_Cell_Y are reset together with it.
        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0
        DataGridView2.RowCount = 1

        Kouchiku_Mode = False
        ' Each slot writes its 13 member columns first, then 7 plate columns starting at column
        ' 13.
        For ii = 0 To MAX_Fuzoku_Col_Count Step 1

            Me.DataGridView2.Rows.Add()

            jj = 0
            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_Name(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_AN1(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_KO(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_1(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_2(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_3(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_4(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_5(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_6(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_7(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_8(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_9(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_10(ii)
            jj = jj + 1

            ' A slot with no positive thickness gets all seven plate columns set empty, so stale
            ' plate data does not remain.
            If MAX_Fuzoku_Col_14(ii) <= 0 Then
                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = ""

            Else
                ' Plate columns in order: type, thickness, material, X size, Y size, upper level,
                ' marker.
                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_11(ii)
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_14(ii)
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_17(ii)
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_12(ii)
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_13(ii)
                jj = jj + 1

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_15(ii)
                jj = jj + 1

                If InStr(1, MAX_Fuzoku_Col_18(ii), "wk_") <> 0 Then
                    MAX_Fuzoku_Col_18(ii) = ""
                End If

                DataGridView2.Item(jj, ii).Value = MAX_Fuzoku_Col_18(ii)

            End If


        Next ii

        ' Calc_Keisan runs after the grid holds the new plate data.
        Call Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Removes the plate results while keeping the member rows. Only rows with a column-2 value
    ''' survive, and only their first 12 columns are carried back.
    ''' </summary>
    Private Sub Button_Panel_Clr_Click(sender As Object, e As EventArgs) Handles Button_Panel_Clr.Click   'ﾊﾟﾈﾙ初期化
        smsg = "<ﾊﾟﾈﾙｿﾞｰﾝ>を初期化します。ﾌﾞﾗｹｯﾄは残ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Dim Longl As Boolean

        Longl = False

        If ans = MsgBoxResult.Yes Then
            Longl = True
        End If

        If Longl = False Then
            smsg = "初期化を中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim ii As Integer           'ｆｏｒ　各部材種類　＊２
        Dim jj As Integer           '数をカウント　変数を設定し直す為
        Dim kk As Integer           '数をカウント　変数を設定し直す為

        Dim Fuzoku_Col_Count As Integer
        Dim Fuzoku_Col_Name() As String     '部材名_
        Dim Fuzoku_Col_AN1() As String
        Dim Fuzoku_Col_KO() As String     '工
        Dim Fuzoku_Col_1() As String     '①
        Dim Fuzoku_Col_2() As String     '部材略称
        Dim Fuzoku_Col_3() As String     '加工
        Dim Fuzoku_Col_4() As String     '名称
        Dim Fuzoku_Col_5() As String     'L
        Dim Fuzoku_Col_6() As String     '材質
        Dim Fuzoku_Col_7() As String     'force_kijyun
        Dim Fuzoku_Col_8() As String     '数量
        Dim Fuzoku_Col_9() As String

        Fuzoku_Col_Count = 0
        ' Uses the same counting rule as Button1_Click: rows with a column-2 value, turned into an
        ' upper array bound.
        For ii = 0 To Me.DataGridView2.RowCount - 1 Step 1
            If Len(VB.Trim(DataGridView2.Item(2, ii).Value)) > 0 Then '加工略称なら
                Fuzoku_Col_Count = Fuzoku_Col_Count + 1
            End If
        Next ii
        If Fuzoku_Col_Count > 0 Then
            Fuzoku_Col_Count = Fuzoku_Col_Count - 1   '0～に訂正
        End If

        ReDim Fuzoku_Col_Name(Fuzoku_Col_Count)     '部材名称
        ReDim Fuzoku_Col_AN1(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_KO(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_1(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_2(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_3(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_4(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_5(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_6(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_7(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_8(Fuzoku_Col_Count)
        ReDim Fuzoku_Col_9(Fuzoku_Col_Count)

        Longl = False

        kk = 0
        ' Only columns 0 to 11 are copied, so column 12 and all plate columns are dropped when the
        ' grid is rebuilt. Longl is reused here to record that at least one row was found.
        For ii = 0 To Me.DataGridView2.RowCount - 1 Step 1
            If Len(VB.Trim(DataGridView2.Item(2, ii).Value)) > 0 Then '加工略称なら
                Fuzoku_Col_Name(kk) = Trim(DataGridView2.Item(0, ii).Value)    'No
                Fuzoku_Col_AN1(kk) = Trim(DataGridView2.Item(1, ii).Value)    '部材記号
                Fuzoku_Col_KO(kk) = Trim(DataGridView2.Item(2, ii).Value) '工
                Fuzoku_Col_1(kk) = Trim(DataGridView2.Item(3, ii).Value)    '①
                Fuzoku_Col_2(kk) = Trim(DataGridView2.Item(4, ii).Value)    '部材略称
                Fuzoku_Col_3(kk) = Trim(DataGridView2.Item(5, ii).Value)    '加工
                Fuzoku_Col_4(kk) = Trim(DataGridView2.Item(6, ii).Value)    '名称
                Fuzoku_Col_5(kk) = Trim(DataGridView2.Item(7, ii).Value)    'L
                Fuzoku_Col_6(kk) = Trim(DataGridView2.Item(8, ii).Value)    '材質
                Fuzoku_Col_7(kk) = Trim(DataGridView2.Item(9, ii).Value)    'force_kijyun
                Fuzoku_Col_8(kk) = Trim(DataGridView2.Item(10, ii).Value)    '数量
                Fuzoku_Col_9(kk) = Trim(DataGridView2.Item(11, ii).Value)
                kk = kk + 1
                Longl = True
            End If
        Next ii

        ' If nothing qualifies, the grid is left untouched rather than cleared.
        If Not Longl Then
            Exit Sub
        End If

        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0
        DataGridView2.RowCount = 1


        ' Rows are written back in packed order, so blank rows that existed before the reset are
        ' not recreated.
        For ii = 0 To Fuzoku_Col_Count Step 1

            If Len(VB.Trim(Fuzoku_Col_KO(ii))) = 0 Then Continue For     '加工略称がなければ

            ' Datagridview追加

            Me.DataGridView2.Rows.Add()

            jj = 0
            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_Name(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_AN1(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_KO(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_1(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_2(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_3(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_4(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_5(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_6(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_7(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_8(ii)
            jj = jj + 1

            DataGridView2.Item(jj, ii).Value = Fuzoku_Col_9(ii)
            jj = jj + 1

        Next ii

        ' Put_Data runs after the rebuilt grid is complete.
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Picks a diaphragm thickness from the standard plate table. In_Pt0 is the height the plate
    ''' must cover, In_Pt1 a column flange thickness (0 when not required), In_Ptmin a floor, and
    ''' In_up_siz how many table steps to go up. The table is scanned from index 0 and the first
    ''' entry not below the height or In_Pt1 is taken, so it must be in ascending order for the smallest fit
    ''' to be found.
    ''' </summary>
    Private Sub Set_Panel_PL(ByVal In_Pt0 As Double, ByVal In_Pt1 As Double, ByVal In_Ptmin As Double, ByVal In_up_siz As Integer, ByRef out_pt As Double, ByRef ret_string As String)

        ' A non-positive height returns at once, leaving out_pt and ret_string exactly as the
        ' caller passed them.
        If In_Pt0 <= 0 Then
            Exit Sub
        End If

        Dim jj As Integer
        Dim Longl As Boolean

        ret_string = ""
        Longl = False

        ' The upper bound keeps jj + In_up_siz inside the table. Example: with entries 12, 16, 19,
        ' 22, 25, 28, a height of 20, a floor of 0 and one step up, 22 is the first fit and 25 is
        ' returned, raised to In_Ptmin if that is larger.
        For jj = 0 To Standard_kouhan_n Step 1
            If jj + In_up_siz > Standard_kouhan_n Then
                Exit For
            End If

            If In_Pt0 <= Standard_kouhan_atu(jj) AndAlso In_Pt1 <= Standard_kouhan_atu(jj) Then
                out_pt = Standard_kouhan_atu(jj + In_up_siz)
                out_pt = Math.Max(out_pt, In_Ptmin)
                Exit Sub
            End If
        Next jj

        ' This is reached only when no size was found. out_pt still holds the caller's value here;
        ' this part only decides whether to set and show the message, which is skipped when In_Pt1 itself
        ' fits the table.
        If out_pt < In_Pt1 Then
            For jj = 0 To Standard_kouhan_n Step 1
                If jj + In_up_siz > Standard_kouhan_n Then
                    Exit For
                End If

                If In_Pt1 <= Standard_kouhan_atu(jj) Then
                    Longl = True
                    Exit For
                End If
            Next jj
        End If

        ' The warning text is also handed back through ret_string, which Button1_Click receives in
        ' Sen_Mei_2.
        If Longl = False Then
            ret_string = "PL-" & In_Pt0 & " and PL-" & In_Pt1 & " (" & In_up_siz & "ｻｲｽﾞｱｯﾌﾟ) 条件に合致する板厚が見あたりません。"
            MessageBox.Show(ret_string, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub


End Class
