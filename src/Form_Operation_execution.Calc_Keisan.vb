' Recomputes the formula rows of DataGridView11 and refreshes their displayed values. It first
' builds the variable table (mat_Hen_nam, mat_Hen_kek, mat_Hen_tan) from the non-blank entries of
' Global_hen/Global_val and from the names in grid column 9. A grid row whose name matches a
' global overwrites that global's value. Next, the calculation pass evaluates the column 7 formula
' of each row marked "計算行" through Calculation_Line3. The rounding pass then fills column 3.
' Values of "#" and "%" variables are copied back afterwards, and if any exist the calculation
' runs once more.
Imports Microsoft
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    Private Sub Calc_keisan()

        Dim ADJ_na As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' Counts table slots: non-blank globals plus non-blank grid names. Grid names that repeat
        ' a global are counted too, yet they reuse the global's slot, so trailing slots can stay
        ' empty.
        mat_Hen_n = 0
        For i = 0 To Global_hen_n
            If Len(Trim(Global_hen(i))) > 0 Then
                mat_Hen_n = mat_Hen_n + 1
            End If
        Next i
        For i = 0 To DataGridView11.RowCount - 1
            If Len(Trim(DataGridView11.Item(9, i).Value)) > 0 Then
                mat_Hen_n = mat_Hen_n + 1
            End If
        Next i

        ' ReDim (n) gives indices 0..n. For example, globals A, B and grid names B, C give
        ' mat_Hen_n = 4 and five slots. Only slots 0..2 (A, B, C) are filled, with B holding the
        ' grid's column 8 value.
        ReDim mat_Hen_nam(mat_Hen_n)
        ReDim mat_Hen_kek(mat_Hen_n)
        ReDim mat_Hen_tan(mat_Hen_n)

        j = 0
        For i = 0 To Global_hen_n
            If Len(Trim(Global_hen(i))) > 0 Then
                mat_Hen_nam(j) = Global_hen(i)
                mat_Hen_kek(j) = Del_Kanma(Global_val(i))
                j = j + 1
            End If
        Next i

        For i = 0 To DataGridView11.RowCount - 1
            If Len(Trim(DataGridView11.Item(9, i).Value)) > 0 Then
                Dim FLG10 As Boolean = False
                Dim g As Integer = 0
                ' g advances only on non-blank globals, in the same order as the fill loop above,
                ' so it equals the slot index of the matching global.
                For k = 0 To Global_hen_n
                    If Len(Trim(Global_hen(k))) > 0 Then
                        If Trim(Global_hen(k)) = Trim(DataGridView11.Item(9, i).Value) Then
                            mat_Hen_kek(g) = Trim(DataGridView11.Item(8, i).Value)
                            FLG10 = True
                            Exit For
                        End If
                        g = g + 1
                    End If
                Next k
                If FLG10 = False Then
                    mat_Hen_nam(j) = Trim(DataGridView11.Item(9, i).Value)
                    mat_Hen_kek(j) = Trim(DataGridView11.Item(8, i).Value)
                    mat_Hen_tan(j) = Trim(DataGridView11.Item(14, i).Value)
                    j = j + 1
                End If
            End If
        Next i

        Dim FLG8 As Boolean

        Dim mat_Hen_t(mat_Hen_n) As String
        ' Blank slots are skipped by the Len test. The first repeated name triggers a message,
        ' sets FLG8 and jumps straight to rounding, and the routine then exits at the FLG8 check
        ' without calculating.
        For i = 0 To mat_Hen_n
            Dim FLG As Boolean = False
            For j = 0 To mat_Hen_n
                If j <> i Then
                    If Len(Trim(mat_Hen_nam(i))) > 0 _
                    And Trim(mat_Hen_nam(i)) = Trim(mat_Hen_nam(j)) Then
                        ans = MessageBox.Show("代入変数重複" & " " & "<ｴﾗｰ:" & Trim(mat_Hen_nam(j)) & ">", Taitol,
                                                             MessageBoxButtons.OK,
                                                             MessageBoxIcon.Information)
                        FLG8 = True
                        GoTo KEISAN_ROUND
                    End If
                End If
            Next j
        Next i

        FLG8 = False
' The label sits after FLG8 is cleared, so a jump back here keeps FLG8 True. The rerun therefore
' ends at the FLG8 check after rounding, and the calculation pass runs at most twice.
KEISAN_TRY:
        For i = 0 To DataGridView11.RowCount - 1
            ' Each cell whose trimmed text gives a LenB above its limit (10, 30 or 32 for columns
            ' 0, 1 and 2) is highlighted light yellow. Otherwise the cell gets its default
            ' background.
            If LenB(Trim(DataGridView11.Item(0, i).Value)) > 10 Then
                DataGridView11.Item(0, i).Style.BackColor = Color.LightYellow
            Else
                DataGridView11.Item(0, i).Style.BackColor = Color.LightCyan
            End If

            If LenB(Trim(DataGridView11.Item(1, i).Value)) > 30 Then
                DataGridView11.Item(1, i).Style.BackColor = Color.LightYellow
            Else
                DataGridView11.Item(1, i).Style.BackColor = SystemColors.Window
            End If

            If LenB(Trim(DataGridView11.Item(2, i).Value)) > 32 Then
                DataGridView11.Item(2, i).Style.BackColor = Color.LightYellow
            Else
                DataGridView11.Item(2, i).Style.BackColor = SystemColors.Window
            End If

            ADJ_na = Trim(DataGridView11.Item(10, i).Value)

            If Trim(DataGridView11.Item(6, i).Value) = "計算行" Then
                If Len(Trim(DataGridView11.Item(7, i).Value)) > 0 Then
                    Dim ADJ1 As String = ""
                    Dim ADJ2 As String = Trim(DataGridView11.Item(1, i).Value)
                    Dim ADJ3 As String = Trim(DataGridView11.Item(2, i).Value)
                    Dim ADJ4 As String = Trim(DataGridView11.Item(7, i).Value)

                    ' Only the first Σ(name1:name2) in the formula is expanded. For "Σ(A1:A5)*2",
                    ' the start is 1, the colon is at 5 and ")" is at 8, giving the names "A1" and
                    ' "A5". The Σ(...) text is replaced by the adjusted sum, followed by "*2".
                    If InStr(1, ADJ4, "Σ(") > 0 And
                       InStr(1, ADJ4, ":") > 0 And
                       InStr(1, ADJ4, ")") > 0 Then

                        Dim ADJ_Start As Integer = InStr(1, ADJ4, "Σ(")
                        Dim ADJ_Keon As Integer = InStr(ADJ_Start, ADJ4, ":")
                        Dim ADJ_End As Integer = InStr(ADJ_Keon, ADJ4, ")")

                        ' Both names must be at least one character long; otherwise the formula
                        ' goes to Calculation_Line3 unchanged.
                        If ADJ_Keon - (ADJ_Start + 2) > 0 And
                           ADJ_End - (ADJ_Keon + 1) > 0 Then
                            Dim ADJ_na1 As String = Trim(Mid(ADJ4, ADJ_Start + 2, ADJ_Keon - (ADJ_Start + 2)))
                            Dim ADJ_na2 As String = Trim(Mid(ADJ4, ADJ_Keon + 1, ADJ_End - (ADJ_Keon + 1)))
                            Dim ADJ_Tot As Double = 0

                            If Len(Trim(ADJ_na1)) > 0 And Len(Trim(ADJ_na2)) > 0 Then
                                ' Each range name is checked through Calculation_Line3 first. A
                                ' non-blank smsg shows the message and ends the whole calculation
                                ' pass, although the rounding pass still runs.
                                Calculation_Line3(ADJ_na1, kek, "", smsg)
                                If Len(Trim(smsg)) > 0 Then
                                    ans = MessageBox.Show("変数" & " " & "<ｴﾗｰ:" & smsg & ">", Taitol,
                                                  MessageBoxButtons.OK,
                                                  MessageBoxIcon.Information)
                                    Exit For
                                End If
                                Calculation_Line3(ADJ_na2, kek, "", smsg)
                                If Len(Trim(smsg)) > 0 Then
                                    ans = MessageBox.Show("変数" & " " & "<ｴﾗｰ:" & smsg & ">", Taitol,
                                                  MessageBoxButtons.OK,
                                                  MessageBoxIcon.Information)
                                    Exit For
                                End If

                                Dim i2 As Integer = 0
                                Dim f999 As Boolean = False
                                ' Sums column 8 from the row named name1 through the row named
                                ' name2, inclusive, in grid order. If name2 comes first, the loop
                                ' stops there with a total of 0. If name2 is absent, the sum runs
                                ' to the last row.
                                For i2 = 0 To DataGridView11.RowCount - 1
                                    If Trim(DataGridView11.Item(9, i2).Value) = ADJ_na1 Then
                                        f999 = True
                                    End If
                                    If f999 = True Then
                                        ADJ_Tot = ADJ_Tot + Val(DataGridView11.Item(8, i2).Value)
                                    End If
                                    If Trim(DataGridView11.Item(9, i2).Value) = ADJ_na2 Then
                                        Exit For
                                    End If
                                Next i2
                            End If

                            ADJ1 = ""
                            Beam_Adjustment(ADJ_Tot, ADJ_na, ADJ1)
                            ADJ4 = Trim(Mid(ADJ4, 1, ADJ_Start - 1)) & ADJ1 & Trim(Mid(ADJ4, ADJ_End + 1))
                        End If
                    End If

                    Dim ADJ_syou As String = Trim(DataGridView11.Item(4, i).Value)
                    Calculation_Line3(ADJ4, kek, ADJ_syou, smsg)
                    If Len(Trim(smsg)) > 0 Then
                        ans = MessageBox.Show("変数" & " " & "<ｴﾗｰ:" & smsg & ">", Taitol,
                                              MessageBoxButtons.OK,
                                              MessageBoxIcon.Information)
                        Exit For
                    End If


                    ' When the code "2" adjustment yields a zero value, the result is recomputed
                    ' with code 3.
                    Dim ADJ_Code As String = "2"
                    ADJ1 = ""
                    Beam_Adjustment(kek, ADJ_Code, ADJ1)
                    If Val(ADJ1) = 0 Then
                        Beam_Adjustment(kek, 3, ADJ1)
                    End If
                    DataGridView11.Item(8, i).Value = ADJ1
                    ' Column 5, the input to the rounding pass, is updated only for rows with a
                    ' non-blank column 0.
                    If Len(Trim(DataGridView11.Item(0, i).Value)) > 0 Then
                        DataGridView11.Item(5, i).Value = ADJ1
                    End If
                    DataGridView11.Item(6, i).Value = "計算行"
                End If
            End If
        Next i

KEISAN_ROUND:
        For i = 0 To DataGridView11.RowCount - 1
            If Len(Trim(DataGridView11.Item(5, i).Value)) > 0 Then
                Dim ADJ1 As String
                Dim ADJ2 As String
                Dim ADJ3 As String
                Dim ADJ4 As String
                Dim ADJ5 As String
                ADJ1 = ""
                ADJ2 = Trim(DataGridView11.Item(5, i).Value)
                ADJ4 = Trim(DataGridView11.Item(7, i).Value)
                ADJ5 = Trim(DataGridView11.Item(1, i).Value)
                ' ADJ_na is reused here to hold column 14, not the column 10 value it held during
                ' calculation.
                ADJ_na = Trim(DataGridView11.Item(14, i).Value)
                Round_Processing(ADJ2, ADJ4, ADJ5, ADJ_na, ADJ1)
                DataGridView11.Item(3, i).Value = ADJ1
                ADJ3 = Trim(DataGridView11.Item(5, i).Value)
                ' With a column 10 code, column 3 is re-derived from column 5 rather than from
                ' Round_Processing. The decimal count comes from the first of the digits 2 to 5
                ' found in the code, with one place by default. For example, code "3" formats
                ' 1234.5 as "1,234.500".
                If Len(Trim(DataGridView11.Item(10, i).Value)) > 0 Then
                    Beam_Adjustment(ADJ3, Trim(DataGridView11.Item(10, i).Value), ADJ1)
                    DataGridView11.Item(3, i).Value = Format(Val(ADJ1), "#,##0.0")
                    If InStr(1, DataGridView11.Item(10, i).Value, "2") Then
                        DataGridView11.Item(3, i).Value = Format(Val(ADJ1), "#,##0.00")
                    ElseIf InStr(1, DataGridView11.Item(10, i).Value, "3") Then
                        DataGridView11.Item(3, i).Value = Format(Val(ADJ1), "#,##0.000")
                    ElseIf InStr(1, DataGridView11.Item(10, i).Value, "4") Then
                        DataGridView11.Item(3, i).Value = Format(Val(ADJ1), "#,##0.0000")
                    ElseIf InStr(1, DataGridView11.Item(10, i).Value, "5") Then
                        DataGridView11.Item(3, i).Value = Format(Val(ADJ1), "#,##0.00000")
                    End If
                End If
                ' A column 0 equal to "ﾎﾞﾙﾄ" overrides the earlier result: Beam_Adjustment runs
                ' with code "0" and the value is shown with one decimal.
                If Trim(DataGridView11.Item(0, i).Value) = "ﾎﾞﾙﾄ" Then
                    Beam_Adjustment(ADJ3, "0", ADJ1)
                    ADJ1 = Format(Val(ADJ1), "#,##0.0")
                    DataGridView11.Item(3, i).Value = ADJ1
                End If
            End If
        Next i

        If FLG8 = True Then Exit Sub

        ' Writes the results back into the variable table for the next round. A "#" name takes the
        ' rounded column 3 value, a "%" name takes column 5, and any other name takes column 8.
        ' Only the "#" and "%" names set FLG8 and force the calculation to run again.
        For i = 0 To DataGridView11.RowCount - 1
            If Len(Trim(DataGridView11.Item(9, i).Value)) > 0 Then
                For j = 0 To mat_Hen_n
                    If Trim(mat_Hen_nam(j)) = Trim(DataGridView11.Item(9, i).Value) Then
                        If Mid(DataGridView11.Item(9, i).Value, 1, 1) = "#" Then
                            mat_Hen_kek(j) = Trim(DataGridView11.Item(3, i).Value)
                            FLG8 = True
                        ElseIf Mid(DataGridView11.Item(9, i).Value, 1, 1) = "%" Then
                            mat_Hen_kek(j) = Trim(DataGridView11.Item(5, i).Value)
                            FLG8 = True
                        Else
                            mat_Hen_kek(j) = Trim(DataGridView11.Item(8, i).Value)
                        End If
                        Exit For
                    End If
                Next j
            End If
        Next i
        If FLG8 = True Then
            GoTo KEISAN_TRY
        End If

    End Sub

End Class
