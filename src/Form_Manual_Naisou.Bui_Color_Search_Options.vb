' Splits pipe-delimited strings into five parts, colors the rows of five grids by the text in
' their cells, and keeps a set of radio buttons and check boxes visually in step with the grid
' DataGridView201. The tab click runs Set_DataGridview100_Color, which recolors only the grid on
' the selected tab. Radio buttons 1, 2, 21 and 22 funnel into RadioButton_Set2, which checks every
' column check box and shades rows 0 and 2 of DataGridView201. Each column check box's own handler
' shades its column in those rows, with RadioButton2 deciding whether row 2 turns white. Setting a
' Checked property in code fires that box's handler, so the order of assignments decides which
' color ends up showing.
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns its results through the ByRef outputs p0 to p4; in_nam is only read. The pipe is
    ''' searched for again after each cut, so each output holds the text between two successive
    ''' delimiters. For example, "A|B|C|D|E" gives p0="A", p1="B", p2="C", p3="D", p4="E". With more
    ''' than four pipes, the tail goes whole into p4: "A|B|C|D|E|F" gives p4="E|F".
    ''' </summary>
    Private Sub Set_Koumoku(ByRef in_nam As String, ByRef p0 As String, ByRef p1 As String, ByRef p2 As String, ByRef p3 As String, ByRef p4 As String)

        Dim nam As String
        Dim w1 As Integer

        ' All five outputs are cleared first, so an early exit or a short input never leaves
        ' values from an earlier call in the caller's variables.
        p0 = "" : p1 = "" : p2 = "" : p3 = "" : p4 = ""
        If Len(Trim(in_nam)) <= 0 Then
            Exit Sub
        End If

        nam = in_nam
        ' InStr and Mid are 1-based. For "A|B|C|D|E", w1=2, so p0=Mid(nam,1,1)="A" and nam becomes
        ' "B|C|D|E". A field is only stored when a pipe follows it, except for the last one. So
        ' "A|B" yields p0="A" and leaves p1 empty, and input with no pipe at all leaves every
        ' output empty.
        w1 = InStr(1, nam, "|")
        If w1 > 0 Then
            p0 = Mid(nam, 1, w1 - 1)
            nam = Mid(nam, w1 + 1)
            w1 = InStr(1, nam, "|")
            If w1 > 0 Then
                p1 = Mid(nam, 1, w1 - 1)
                nam = Mid(nam, w1 + 1)
                w1 = InStr(1, nam, "|")
                If w1 > 0 Then
                    p2 = Mid(nam, 1, w1 - 1)
                    nam = Mid(nam, w1 + 1)
                    w1 = InStr(1, nam, "|")
                    If w1 > 0 Then
                        p3 = Mid(nam, 1, w1 - 1)
                        ' Only at this fourth level is the text after the pipe kept without
                        ' another search, which is how p4 receives everything that remains.
                        p4 = Mid(nam, w1 + 1)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any click on the tab control recolors the grid of the tab selected at that moment. No other
    ''' shown code triggers the coloring.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Call Set_DataGridview100_Color()
    End Sub

    ''' <summary>
    ''' SelectedIndex 0 to 4 selects DataGridView101 to DataGridView105, and each case runs the same
    ''' rule chain on its grid. Index 5, or any other index, changes nothing. Rows are judged first
    ''' by column 0, then by columns 2 and 3, and the first matching branch wins. Column 5 is
    ''' cleared in two of the branches, so running this changes cell data as well as colors.
    ''' </summary>
    Private Sub Set_DataGridview100_Color()

        Dim i As Short

        Select Case TabControl1.SelectedIndex
            Case 0
                For i = 0 To DataGridView101.RowCount - 1
                    ' Both operands of And are always evaluated; a non-blank column 0 that
                    ' contains "*複合" turns the whole row LightGreen before any other test is made.
                    If Len(Trim(DataGridView101.Item(0, i).Value)) > 0 And InStr(1, DataGridView101.Item(0, i).Value, "*複合") <> 0 Then
                        DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf Len(Trim(DataGridView101.Item(0, i).Value)) > 0 Then
                        ' Other non-blank column 0 rows turn LightGray when column 2 starts with
                        ' "×" or column 0 holds both "【" and "】" anywhere; otherwise they turn
                        ' LightYellow.
                        If Mid(DataGridView101.Item(2, i).Value, 1, 1) = "×" Then
                            DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        ElseIf InStr(1, DataGridView101.Item(0, i).Value, "【") > 0 And InStr(1, DataGridView101.Item(0, i).Value, "】") > 0 Then
                            DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                        End If
                    ElseIf InStr(1, DataGridView101.Item(3, i).Value, "計") <> 0 Then
                        ' Reached only when column 0 is blank: a "計" anywhere in column 3 gives
                        ' LightCyan, and that test runs before the apostrophe and "×" tests.
                        DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                    ElseIf Mid(DataGridView101.Item(3, i).Value, 1, 1) = "'" Then
                        ' An apostrophe as the first character of column 3 empties column 5 and
                        ' colors only that one cell pink. The cell's own style outranks the row
                        ' default, and the row's default color is left as it was.
                        DataGridView101.Item(5, i).Value = ""
                        DataGridView101.Item(3, i).Style.BackColor = Color.LightPink
                    ElseIf InStr(1, DataGridView101.Item(3, i).Value, "×") <> 0 Then
                        ' A "×" anywhere in column 3 (when not first-character apostrophe) empties
                        ' column 5 and grays the row.
                        DataGridView101.Item(5, i).Value = ""
                        DataGridView101.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        ' Rows matching nothing revert to the system window color, which undoes a
                        ' color left from an earlier run.
                        DataGridView101.Rows(i).DefaultCellStyle.BackColor = SystemColors.Window
                    End If
                Next
            ' Cases 1 to 4 repeat case 0's rule chain line for line on DataGridView102 to
            ' DataGridView105, so a change to the rules must be made in all five blocks.
            Case 1
                For i = 0 To DataGridView102.RowCount - 1
                    If Len(Trim(DataGridView102.Item(0, i).Value)) > 0 And InStr(1, DataGridView102.Item(0, i).Value, "*複合") <> 0 Then
                        DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf Len(Trim(DataGridView102.Item(0, i).Value)) > 0 Then
                        If Mid(DataGridView102.Item(2, i).Value, 1, 1) = "×" Then
                            DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        ElseIf InStr(1, DataGridView102.Item(0, i).Value, "【") > 0 And InStr(1, DataGridView102.Item(0, i).Value, "】") > 0 Then
                            DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                        End If
                    ElseIf InStr(1, DataGridView102.Item(3, i).Value, "計") <> 0 Then
                        DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                    ElseIf Mid(DataGridView102.Item(3, i).Value, 1, 1) = "'" Then
                        DataGridView102.Item(5, i).Value = ""
                        DataGridView102.Item(3, i).Style.BackColor = Color.LightPink
                    ElseIf InStr(1, DataGridView102.Item(3, i).Value, "×") <> 0 Then
                        DataGridView102.Item(5, i).Value = ""
                        DataGridView102.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        DataGridView102.Rows(i).DefaultCellStyle.BackColor = SystemColors.Window
                    End If
                Next
            Case 2
                For i = 0 To DataGridView103.RowCount - 1
                    If Len(Trim(DataGridView103.Item(0, i).Value)) > 0 And InStr(1, DataGridView103.Item(0, i).Value, "*複合") <> 0 Then
                        DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf Len(Trim(DataGridView103.Item(0, i).Value)) > 0 Then
                        If Mid(DataGridView103.Item(2, i).Value, 1, 1) = "×" Then
                            DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        ElseIf InStr(1, DataGridView103.Item(0, i).Value, "【") > 0 And InStr(1, DataGridView103.Item(0, i).Value, "】") > 0 Then
                            DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                        End If
                    ElseIf InStr(1, DataGridView103.Item(3, i).Value, "計") <> 0 Then
                        DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                    ElseIf Mid(DataGridView103.Item(3, i).Value, 1, 1) = "'" Then
                        DataGridView103.Item(5, i).Value = ""
                        DataGridView103.Item(3, i).Style.BackColor = Color.LightPink
                    ElseIf InStr(1, DataGridView103.Item(3, i).Value, "×") <> 0 Then
                        DataGridView103.Item(5, i).Value = ""
                        DataGridView103.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        DataGridView103.Rows(i).DefaultCellStyle.BackColor = SystemColors.Window
                    End If
                Next
            Case 3
                For i = 0 To DataGridView104.RowCount - 1
                    If Len(Trim(DataGridView104.Item(0, i).Value)) > 0 And InStr(1, DataGridView104.Item(0, i).Value, "*複合") <> 0 Then
                        DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf Len(Trim(DataGridView104.Item(0, i).Value)) > 0 Then
                        If Mid(DataGridView104.Item(2, i).Value, 1, 1) = "×" Then
                            DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        ElseIf InStr(1, DataGridView104.Item(0, i).Value, "【") > 0 And InStr(1, DataGridView104.Item(0, i).Value, "】") > 0 Then
                            DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                        End If
                    ElseIf InStr(1, DataGridView104.Item(3, i).Value, "計") <> 0 Then
                        DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                    ElseIf Mid(DataGridView104.Item(3, i).Value, 1, 1) = "'" Then
                        DataGridView104.Item(5, i).Value = ""
                        DataGridView104.Item(3, i).Style.BackColor = Color.LightPink
                    ElseIf InStr(1, DataGridView104.Item(3, i).Value, "×") <> 0 Then
                        DataGridView104.Item(5, i).Value = ""
                        DataGridView104.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        DataGridView104.Rows(i).DefaultCellStyle.BackColor = SystemColors.Window
                    End If
                Next
            Case 4
                For i = 0 To DataGridView105.RowCount - 1
                    If Len(Trim(DataGridView105.Item(0, i).Value)) > 0 And InStr(1, DataGridView105.Item(0, i).Value, "*複合") <> 0 Then
                        DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf Len(Trim(DataGridView105.Item(0, i).Value)) > 0 Then
                        If Mid(DataGridView105.Item(2, i).Value, 1, 1) = "×" Then
                            DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        ElseIf InStr(1, DataGridView105.Item(0, i).Value, "【") > 0 And InStr(1, DataGridView105.Item(0, i).Value, "】") > 0 Then
                            DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightYellow
                        End If
                    ElseIf InStr(1, DataGridView105.Item(3, i).Value, "計") <> 0 Then
                        DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightCyan
                    ElseIf Mid(DataGridView105.Item(3, i).Value, 1, 1) = "'" Then
                        DataGridView105.Item(5, i).Value = ""
                        DataGridView105.Item(3, i).Style.BackColor = Color.LightPink
                    ElseIf InStr(1, DataGridView105.Item(3, i).Value, "×") <> 0 Then
                        DataGridView105.Item(5, i).Value = ""
                        DataGridView105.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        DataGridView105.Rows(i).DefaultCellStyle.BackColor = SystemColors.Window
                    End If
                Next
            ' The sixth tab has no grid handling, so selecting it leaves every grid's colors
            ' untouched.
            Case 5

        End Select


    End Sub

    ''' <summary>
    ''' Checked buttons are shown in Cyan, and Color.Empty returns the button to its inherited
    ''' background. When one button in a group replaces another, both fire this kind of handler, so
    ''' RadioButton_Set2 can run twice for one click.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            RadioButton1.BackColor = Color.Cyan
        Else
            RadioButton1.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            RadioButton2.BackColor = Color.Cyan
        Else
            RadioButton2.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()

    End Sub

    Private Sub RadioButton21_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton21.CheckedChanged
        If RadioButton21.Checked = True Then
            RadioButton21.BackColor = Color.Cyan
        Else
            RadioButton21.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()

    End Sub

    Private Sub RadioButton22_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton22.CheckedChanged
        If RadioButton22.Checked = True Then
            RadioButton22.BackColor = Color.Cyan
        Else
            RadioButton22.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()

    End Sub

    ''' <summary>
    ''' Both the first and the second handler call land here. It does nothing until at least one of
    ''' the four buttons is checked, then forces all column check boxes on and shades rows 0 and 2
    ''' of DataGridView201 across columns 0 to Search_Col_n.
    ''' </summary>
    Private Sub RadioButton_Set2()
        Dim i As Short

        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton21.Checked = False And RadioButton22.Checked = False Then Exit Sub

        ' Each Checked assignment that changes a value fires that box's handler, which paints it
        ' Cyan and shades its grid column. Check_all's handler also checks the others. The Yellow
        ' set right after each assignment therefore overrides that Cyan, and the loops below then
        ' override the cell colors the handlers set.
        Check_all.Checked = True : Check_all.BackColor = Color.Yellow
        Check_bui.Checked = True : Check_bui.BackColor = Color.Yellow
        Check_ksy.Checked = True : Check_ksy.BackColor = Color.Yellow
        Check_kou.Checked = True : Check_kou.BackColor = Color.Yellow
        Check_tek.Checked = True : Check_tek.BackColor = Color.Yellow
        Check_tan.Checked = True : Check_tan.BackColor = Color.Yellow
        Check_kei.Checked = True : Check_kei.BackColor = Color.Yellow
        Check_hta.Checked = True : Check_hta.BackColor = Color.Yellow

        ' RadioButton21 with RadioButton1 leaves row 0 white and row 2 gray; RadioButton21 with
        ' RadioButton2 makes both white; RadioButton21 with neither changes no cells. Because
        ' RadioButton21 is tested first, RadioButton22 only applies when RadioButton21 is
        ' unchecked.
        If RadioButton21.Checked = True Then
            If RadioButton1.Checked = True Then
                For i = 0 To Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 2).Style.BackColor = Color.LightGray
                Next

            ElseIf RadioButton2.Checked = True Then
                For i = 0 To Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 2).Style.BackColor = Color.White
                Next

            End If
        ElseIf RadioButton22.Checked = True Then
            ' RadioButton22 grays rows 0 and 2 in every searched column.
            For i = 0 To Search_Col_n
                DataGridView201.Item(i, 0).Style.BackColor = Color.LightGray
                DataGridView201.Item(i, 2).Style.BackColor = Color.LightGray
            Next

        End If

    End Sub

    ''' <summary>
    ''' Only the button's own highlight follows its state; no grid or check box is touched.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        If RadioButton11.Checked = True Then
            RadioButton11.BackColor = Color.Cyan
        Else
            RadioButton11.BackColor = Color.Empty
        End If

    End Sub

    ''' <summary>
    ''' Same highlight-only behavior as RadioButton11.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        If RadioButton12.Checked = True Then
            RadioButton12.BackColor = Color.Cyan
        Else
            RadioButton12.BackColor = Color.Empty
        End If

    End Sub

    ''' <summary>
    ''' Checking or unchecking the master box pushes the same state to all seven column boxes. Each
    ''' of those boxes whose state actually changes then runs its own handler and reshades its grid
    ''' column. A box that already had that state keeps its grid colors but still gets the new
    ''' BackColor set here.
    ''' </summary>
    Private Sub Check_all_CheckedChanged(sender As Object, e As EventArgs) Handles Check_all.CheckedChanged
        If Check_all.Checked = True Then
            Check_all.BackColor = Color.Yellow
            Check_bui.Checked = True : Check_bui.BackColor = Color.Cyan
            Check_ksy.Checked = True : Check_ksy.BackColor = Color.Cyan
            Check_kou.Checked = True : Check_kou.BackColor = Color.Cyan
            Check_tek.Checked = True : Check_tek.BackColor = Color.Cyan
            Check_tan.Checked = True : Check_tan.BackColor = Color.Cyan
            Check_kei.Checked = True : Check_kei.BackColor = Color.Cyan
            Check_hta.Checked = True : Check_hta.BackColor = Color.Cyan
        Else
            Check_all.BackColor = Color.Empty
            Check_bui.Checked = False : Check_bui.BackColor = Color.Empty
            Check_ksy.Checked = False : Check_ksy.BackColor = Color.Empty
            Check_kou.Checked = False : Check_kou.BackColor = Color.Empty
            Check_tek.Checked = False : Check_tek.BackColor = Color.Empty
            Check_tan.Checked = False : Check_tan.BackColor = Color.Empty
            Check_kei.Checked = False : Check_kei.BackColor = Color.Empty
            Check_hta.Checked = False : Check_hta.BackColor = Color.Empty
        End If
    End Sub

    ''' <summary>
    ''' Column check box handlers share one pattern, differing only in n_col. When checked, row 0 of
    ''' that column turns white, and row 2 turns white only while RadioButton2 is checked, gray
    ''' otherwise. When unchecked, both rows turn gray.
    ''' </summary>
    Private Sub Check_bui_CheckedChanged(sender As Object, e As EventArgs) Handles Check_bui.CheckedChanged

        Dim n_col As Short

        ' Ties this box to grid column 0; the other handlers use columns 1 to 6 in the same way.
        n_col = 0
        If Check_bui.Checked = True Then
            Check_bui.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            ' RadioButton2 is read at the moment this box changes, so toggling RadioButton2 later
            ' does not reshade row 2 through this handler.
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_bui.BackColor = Color.Empty
            ' Unchecking grays both rows whatever the radio buttons show.
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as Check_bui_CheckedChanged, applied to grid column 1.
    ''' </summary>
    Private Sub Check_ksy_CheckedChanged(sender As Object, e As EventArgs) Handles Check_ksy.CheckedChanged
        Dim n_col As Short

        n_col = 1
        If Check_ksy.Checked = True Then
            Check_ksy.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_ksy.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, applied to grid column 2.
    ''' </summary>
    Private Sub Check_kou_CheckedChanged(sender As Object, e As EventArgs) Handles Check_kou.CheckedChanged
        Dim n_col As Short

        n_col = 2
        If Check_kou.Checked = True Then
            Check_kou.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_kou.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, applied to grid column 3.
    ''' </summary>
    Private Sub Check_tek_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tek.CheckedChanged
        Dim n_col As Short

        n_col = 3
        If Check_tek.Checked = True Then
            Check_tek.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tek.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, applied to grid column 4.
    ''' </summary>
    Private Sub Check_tan_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tan.CheckedChanged
        Dim n_col As Short

        n_col = 4
        If Check_tan.Checked = True Then
            Check_tan.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tan.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, applied to grid column 5.
    ''' </summary>
    Private Sub Check_kei_CheckedChanged(sender As Object, e As EventArgs) Handles Check_kei.CheckedChanged
        Dim n_col As Short

        n_col = 5
        If Check_kei.Checked = True Then
            Check_kei.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_kei.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, applied to grid column 6, the last column these handlers shade.
    ''' </summary>
    Private Sub Check_hta_CheckedChanged(sender As Object, e As EventArgs) Handles Check_hta.CheckedChanged
        Dim n_col As Short

        n_col = 6
        If Check_hta.Checked = True Then
            Check_hta.BackColor = Color.Cyan
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
            End If
        Else
            Check_hta.BackColor = Color.Empty
            DataGridView201.Item(n_col, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n_col, 2).Style.BackColor = Color.LightGray
        End If

    End Sub

End Class
