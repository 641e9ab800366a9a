' Recolours the cells of whichever of seven check-list grids belongs to the selected tab, based on
' the text in each row. Tab index 0 to 6 picks DataGridView1 to DataGridView7. Each row is classed
' as a divider (column 0 contains a full-width minus "－"), a total (column 1 equals "計"), or an
' ordinary row. Columns 3 and 9 are marked light yellow and columns 5 and 11 light cyan. The pair
' of columns 12 and 13 turns light cyan for an "OK"/"○" verdict in column 13, or light pink for
' "NO"/"×". The first two tabs colour whole rows through the row default style, while the other
' five give each visited cell its own style.
Option Explicit On

Partial Public Class Form_Check_List2
    Inherits Form

    ''' <summary>
    ''' セル色変更
    ''' </summary>
    Private Sub Set_Color()
        ' r walks the rows and c the columns of the chosen grid; both are shared by every tab
        ' branch below.
        Dim r, c As Integer     '' 行、列数

        ' SelectedIndex is -1 when no tab is selected; anything outside 0 to 6 has no grid to
        ' paint, so the routine returns without touching any colour.
        If TabPage.SelectedIndex < 0 Or TabPage.SelectedIndex > 6 Then
            Exit Sub
        Else
            ' Each case repeats the painting logic against a different grid, so a change to the
            ' colour rules has to be made in every branch to keep the tabs consistent.
            Select Case TabPage.SelectedIndex
                ' The first two tabs paint the row background through DefaultCellStyle and then
                ' layer cell Style colours on top; a cell's own Style.BackColor takes precedence
                ' over the row default when it is set.
                Case 0  ''    １回目

                    ' With zero rows, RowCount - 1 is -1 and the loop body never runs.
                    For r = 0 To DataGridView1.RowCount - 1
                        ' InStr returns the 1-based position of the full-width minus, and any
                        ' non-zero position counts as True, so a value such as "A－1" marks the row
                        ' as a divider; the divider test wins over the total test because it is
                        ' checked first.
                        If InStr(1, DataGridView1.Item(0, r).Value, "－") Then
                            ' Divider rows get the system Control colour as their row default.
                            DataGridView1.Rows(r).DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
                        ElseIf DataGridView1.Item(1, r).Value = "計" Then
                            ' A total row, with "計" in column 1, gets Aquamarine across the whole
                            ' row.
                            DataGridView1.Rows(r).DefaultCellStyle.BackColor = Color.Aquamarine
                        Else
                            ' Ordinary rows fall back to the system Window colour, so a row that
                            ' stops being a divider or total loses its old row colour on the next
                            ' call.
                            DataGridView1.Rows(r).DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Window)
                        End If

                        ' Columns are visited from 0 through Grid_Col_n inclusive; only 3, 5, 9,
                        ' 11 and 13 have rules here, so every other column shows just the row
                        ' default set above.
                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    ' VB's Or evaluates both sides, so both tests run; the empty
                                    ' Then branch leaves divider and total cells in these columns
                                    ' without a cell colour, so only ordinary rows get light
                                    ' yellow in columns 3 and 9.
                                    If InStr(1, DataGridView1.Item(0, r).Value, "－") Or DataGridView1.Item(1, r).Value = "計" Then
                                    Else
                                        DataGridView1.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                ' Columns 5 and 11 follow the same skip rule but use light cyan.
                                Case 5, 11
                                    If InStr(1, DataGridView1.Item(0, r).Value, "－") Or DataGridView1.Item(1, r).Value = "計" Then
                                    Else
                                        DataGridView1.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                ' Column 13 holds the verdict and also colours its neighbour,
                                ' column 12, so the two cells are painted as one pair.
                                Case 13
                                    ' The verdict check comes before any divider or total check,
                                    ' so in these first two tabs a divider or total row whose
                                    ' column 13 reads "OK" or "○" still turns light cyan in both
                                    ' cells.
                                    If DataGridView1.Item(13, r).Value = "OK" Or DataGridView1.Item(13, r).Value = "○" Then
                                        DataGridView1.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView1.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView1.Item(13, r).Value = "NO" Or DataGridView1.Item(13, r).Value = "×" Then
                                        ' A "NO" or "×" verdict paints both cells light pink.
                                        DataGridView1.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView1.Item(13, r).Style.BackColor = Color.LightPink
                                    Else
                                        ' With no recognised verdict, total and divider rows are
                                        ' skipped, so their row colour shows through in columns 12
                                        ' and 13.
                                        If DataGridView1.Item(1, r).Value = "計" Then
                                        ElseIf InStr(1, DataGridView1.Item(0, r).Value, "－") Or DataGridView1.Item(1, r).Value = "計" Then
                                        Else
                                            ' An ordinary row without a verdict is reset to
                                            ' Window, clearing a cyan or pink left from an earlier
                                            ' verdict.
                                            DataGridView1.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                            DataGridView1.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        End If
                                    End If
                            End Select
                        Next
                    Next

                ' The second tab applies exactly the first tab's rules to DataGridView2.
                Case 1  ''    ２回目

                    ' Worked example: a row whose column 0 is "－" and whose column 13 is "×" gets
                    ' a Control row default, no cell colours in columns 3, 5, 9 and 11, and light
                    ' pink in columns 12 and 13.
                    For r = 0 To DataGridView2.RowCount - 1
                        If InStr(1, DataGridView2.Item(0, r).Value, "－") Then
                            DataGridView2.Rows(r).DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
                        ElseIf DataGridView2.Item(1, r).Value = "計" Then
                            DataGridView2.Rows(r).DefaultCellStyle.BackColor = Color.Aquamarine
                        Else
                            DataGridView2.Rows(r).DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Window)
                        End If

                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    If InStr(1, DataGridView2.Item(0, r).Value, "－") Or DataGridView2.Item(1, r).Value = "計" Then
                                    Else
                                        DataGridView2.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                Case 5, 11
                                    If InStr(1, DataGridView2.Item(0, r).Value, "－") Or DataGridView2.Item(1, r).Value = "計" Then
                                    Else
                                        DataGridView2.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                Case 13
                                    ' Verdicts are matched as whole strings, so a value such as
                                    ' "OK " with a trailing space is not a verdict and falls to
                                    ' the Window reset.
                                    If DataGridView2.Item(13, r).Value = "OK" Or DataGridView2.Item(13, r).Value = "○" Then
                                        DataGridView2.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView2.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView2.Item(13, r).Value = "NO" Or DataGridView2.Item(13, r).Value = "×" Then
                                        DataGridView2.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView2.Item(13, r).Style.BackColor = Color.LightPink
                                    Else
                                        If DataGridView2.Item(1, r).Value = "計" Then
                                        ElseIf InStr(1, DataGridView2.Item(0, r).Value, "－") Or DataGridView2.Item(1, r).Value = "計" Then
                                        Else
                                            DataGridView2.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                            DataGridView2.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        End If
                                    End If
                            End Select
                        Next
                    Next

                ' From the third tab on, the row default style is left as it is and every visited
                ' cell gets its own Style colour, so the divider and total colours are decided
                ' cell by cell.
                Case 2  ''    ３回目

                    ' Each row is classed again for every column rather than once per row; the
                    ' answer is the same each time because the row's values do not change inside
                    ' the loop.
                    For r = 0 To DataGridView3.RowCount - 1

                        ' Every column from 0 through Grid_Col_n reaches some case here, so each
                        ' visited cell ends with an explicit colour.
                        For c = 0 To Grid_Col_n
                            Select Case c
                                ' Divider beats total, which beats the column's own colour: a
                                ' divider cell becomes Control, a total cell Aquamarine, and only
                                ' an ordinary cell shows light yellow.
                                Case 3, 9
                                    If InStr(1, DataGridView3.Item(0, r).Value, "－") Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView3.Item(1, r).Value = "計" Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView3.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                ' Columns 5 and 11 use the same precedence, with light cyan for
                                ' ordinary rows.
                                Case 5, 11
                                    If InStr(1, DataGridView3.Item(0, r).Value, "－") Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView3.Item(1, r).Value = "計" Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView3.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                ' Column 13 is reached after column 12 has already been painted by
                                ' Case Else, so the branches below overwrite column 12 whenever
                                ' they set it.
                                Case 13
                                    ' Here the divider test comes first, and only column 13 is
                                    ' set, which is enough because column 12 already got Control
                                    ' from Case Else on the same row.
                                    If InStr(1, DataGridView3.Item(0, r).Value, "－") Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView3.Item(13, r).Value = "OK" Or DataGridView3.Item(13, r).Value = "○" Then
                                        ' Worked example: column 0 "1", column 1 "計" and column 13
                                        ' "OK" take this branch, so cells 12 and 13 are light cyan
                                        ' while the rest of the total row is Aquamarine; the
                                        ' verdict outranks the total colour.
                                        DataGridView3.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView3.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView3.Item(13, r).Value = "NO" Or DataGridView3.Item(13, r).Value = "×" Then
                                        ' A "NO" or "×" verdict paints the pair light pink, again
                                        ' ahead of the total colour.
                                        DataGridView3.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView3.Item(13, r).Style.BackColor = Color.LightPink
                                    ElseIf DataGridView3.Item(1, r).Value = "計" Then
                                        ' A total row without a recognised verdict keeps
                                        ' Aquamarine in the pair, matching the rest of the row.
                                        DataGridView3.Item(12, r).Style.BackColor = Color.Aquamarine
                                        DataGridView3.Item(13, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        ' Ordinary rows without a verdict get Window in both
                                        ' cells, which also removes a verdict colour set on an
                                        ' earlier call.
                                        DataGridView3.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        DataGridView3.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                                ' All remaining columns, including column 12 before column 13
                                ' overrides it, use the plain row class: Control, Aquamarine or
                                ' Window.
                                Case Else
                                    If InStr(1, DataGridView3.Item(0, r).Value, "－") Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView3.Item(1, r).Value = "計" Then
                                        DataGridView3.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView3.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                            End Select
                        Next
                    Next

                ' Tabs four through seven repeat the third tab's rules, each against its own grid.
                Case 3  ''    ４回目

                    For r = 0 To DataGridView4.RowCount - 1

                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    If InStr(1, DataGridView4.Item(0, r).Value, "－") Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView4.Item(1, r).Value = "計" Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView4.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                Case 5, 11
                                    If InStr(1, DataGridView4.Item(0, r).Value, "－") Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView4.Item(1, r).Value = "計" Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView4.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                ' For DataGridView4 the order is divider first, then verdict, then
                                ' total, then Window, as in the third tab.
                                Case 13
                                    If InStr(1, DataGridView4.Item(0, r).Value, "－") Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView4.Item(13, r).Value = "OK" Or DataGridView4.Item(13, r).Value = "○" Then
                                        DataGridView4.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView4.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView4.Item(13, r).Value = "NO" Or DataGridView4.Item(13, r).Value = "×" Then
                                        DataGridView4.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView4.Item(13, r).Style.BackColor = Color.LightPink
                                    ElseIf DataGridView4.Item(1, r).Value = "計" Then
                                        DataGridView4.Item(12, r).Style.BackColor = Color.Aquamarine
                                        DataGridView4.Item(13, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView4.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        DataGridView4.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                                Case Else
                                    If InStr(1, DataGridView4.Item(0, r).Value, "－") Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView4.Item(1, r).Value = "計" Then
                                        DataGridView4.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView4.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                            End Select
                        Next
                    Next

                ' The fifth tab colours DataGridView5 with the third tab's rules.
                Case 4  ''    ５回目

                    For r = 0 To DataGridView5.RowCount - 1

                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    If InStr(1, DataGridView5.Item(0, r).Value, "－") Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView5.Item(1, r).Value = "計" Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView5.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                Case 5, 11
                                    If InStr(1, DataGridView5.Item(0, r).Value, "－") Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView5.Item(1, r).Value = "計" Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView5.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                ' Worked example: column 0 "－" and column 13 "○" give Control in
                                ' column 13 and, from Case Else, in column 12, so the verdict
                                ' colour is not shown on divider rows here, unlike the first two
                                ' tabs.
                                Case 13
                                    If InStr(1, DataGridView5.Item(0, r).Value, "－") Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView5.Item(13, r).Value = "OK" Or DataGridView5.Item(13, r).Value = "○" Then
                                        DataGridView5.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView5.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView5.Item(13, r).Value = "NO" Or DataGridView5.Item(13, r).Value = "×" Then
                                        DataGridView5.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView5.Item(13, r).Style.BackColor = Color.LightPink
                                    ElseIf DataGridView5.Item(1, r).Value = "計" Then
                                        DataGridView5.Item(12, r).Style.BackColor = Color.Aquamarine
                                        DataGridView5.Item(13, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView5.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        DataGridView5.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                                Case Else
                                    If InStr(1, DataGridView5.Item(0, r).Value, "－") Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView5.Item(1, r).Value = "計" Then
                                        DataGridView5.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView5.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                            End Select
                        Next
                    Next

                ' The sixth tab applies the same rules to DataGridView6.
                Case 5  ''    ６回目

                    For r = 0 To DataGridView6.RowCount - 1

                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    If InStr(1, DataGridView6.Item(0, r).Value, "－") Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView6.Item(1, r).Value = "計" Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView6.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                Case 5, 11
                                    If InStr(1, DataGridView6.Item(0, r).Value, "－") Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView6.Item(1, r).Value = "計" Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView6.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                Case 13
                                    If InStr(1, DataGridView6.Item(0, r).Value, "－") Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView6.Item(13, r).Value = "OK" Or DataGridView6.Item(13, r).Value = "○" Then
                                        DataGridView6.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView6.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView6.Item(13, r).Value = "NO" Or DataGridView6.Item(13, r).Value = "×" Then
                                        DataGridView6.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView6.Item(13, r).Style.BackColor = Color.LightPink
                                    ElseIf DataGridView6.Item(1, r).Value = "計" Then
                                        DataGridView6.Item(12, r).Style.BackColor = Color.Aquamarine
                                        DataGridView6.Item(13, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView6.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        DataGridView6.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                                ' Any column without its own rule, including those past 13 up to
                                ' Grid_Col_n, takes the plain divider, total or ordinary colour.
                                Case Else
                                    If InStr(1, DataGridView6.Item(0, r).Value, "－") Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView6.Item(1, r).Value = "計" Then
                                        DataGridView6.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView6.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                            End Select
                        Next
                    Next

                ' Index 6 is the last tab and the upper bound checked before the Select; it paints
                ' DataGridView7 the same way.
                Case 6  ''    ７回目

                    For r = 0 To DataGridView7.RowCount - 1

                        For c = 0 To Grid_Col_n
                            Select Case c
                                Case 3, 9
                                    If InStr(1, DataGridView7.Item(0, r).Value, "－") Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView7.Item(1, r).Value = "計" Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView7.Item(c, r).Style.BackColor = Color.LightYellow
                                    End If
                                Case 5, 11
                                    If InStr(1, DataGridView7.Item(0, r).Value, "－") Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView7.Item(1, r).Value = "計" Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView7.Item(c, r).Style.BackColor = Color.LightCyan
                                    End If
                                ' This case runs only when Grid_Col_n is at least 13; with a
                                ' smaller bound no verdict colour is applied in any tab.
                                Case 13
                                    If InStr(1, DataGridView7.Item(0, r).Value, "－") Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView7.Item(13, r).Value = "OK" Or DataGridView7.Item(13, r).Value = "○" Then
                                        DataGridView7.Item(12, r).Style.BackColor = Color.LightCyan
                                        DataGridView7.Item(13, r).Style.BackColor = Color.LightCyan
                                    ElseIf DataGridView7.Item(13, r).Value = "NO" Or DataGridView7.Item(13, r).Value = "×" Then
                                        DataGridView7.Item(12, r).Style.BackColor = Color.LightPink
                                        DataGridView7.Item(13, r).Style.BackColor = Color.LightPink
                                    ElseIf DataGridView7.Item(1, r).Value = "計" Then
                                        DataGridView7.Item(12, r).Style.BackColor = Color.Aquamarine
                                        DataGridView7.Item(13, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView7.Item(12, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                        DataGridView7.Item(13, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                                Case Else
                                    ' As in every other branch, InStr on the full-width minus
                                    ' decides the divider class before the "計" total test is
                                    ' looked at.
                                    If InStr(1, DataGridView7.Item(0, r).Value, "－") Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Control)
                                    ElseIf DataGridView7.Item(1, r).Value = "計" Then
                                        DataGridView7.Item(c, r).Style.BackColor = Color.Aquamarine
                                    Else
                                        DataGridView7.Item(c, r).Style.BackColor = Color.FromKnownColor(KnownColor.Window)
                                    End If
                            End Select
                        Next
                    Next

            End Select
        End If

    End Sub

End Class
