' Moves the selected rows of DataGridView101 down by one, and turns a section size typed into a
' combo box into a width-by-height pair shown in koz_sec. The move copies every row's cells into
' two buffers, rewrites the grid from bottom to top and then calls Put_data. The combo box narrows
' its list to stored size strings of the family whose prefix is typed. Entering koz_sec maps the
' size text through the koz_gir and koz_col tables and passes it to Calc_Koz_Internal_Dimensions.
' Arrow and Enter keys move focus between the two controls.
Option Strict Off
Option Explicit On

Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    'KOZ


    Private Sub Button_dn_Click(sender As Object, e As EventArgs) Handles Button_dn.Click
        Dim i As Integer
        Dim j As Integer = 0
        Dim max_j As Integer = 0

        ' n is the index of the last grid row; every loop walks from n down to 0.
        Dim n As Integer = DataGridView101.RowCount - 1

        Dim line_data(Grid101_Col_n, max_j) As String
        Dim line_k_data(,) As String
        Dim scroll_line As Integer
        Dim k As Integer
        Dim k1 As Integer

        ' Selected-row count minus one is the top index of the selected-row buffer, so -1 means
        ' nothing is selected.
        max_j = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1

        If max_j < 0 Then

            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return
        End If

        '1.
        For j = n To 0 Step -1
            ' Only the first pass does anything. If the bottom row is selected it has nowhere to
            ' go, so the move is refused; otherwise the loop exits at once.
            If j = n Then
                If DataGridView101.Rows(j).Selected Then

                    smsg = "<これより下には移動できません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return
                End If
            Else
                Exit For
            End If
        Next j

        '2. copy to buff
        ReDim line_data(Grid101_Col_n, max_j)
        ' Grid101_Col_n is an inclusive last-column index. line_k_data gets RowCount slots, one
        ' more than the unselected rows can fill.
        ReDim line_k_data(Grid101_Col_n, DataGridView101.RowCount)
        scroll_line = -1
        k = 0
        k1 = 0
        ' Walking bottom-up fills both buffers in bottom-to-top order, the same order step 3 reads
        ' them back.
        For j = n To 0 Step -1
            If DataGridView101.Rows(j).Selected Then
                If scroll_line < 0 Then
                    scroll_line = j
                End If
                For i = 0 To Grid101_Col_n
                    line_data(i, k) = DataGridView101.Item(i, j).Value
                Next i
                k += 1
            Else
                For i = 0 To Grid101_Col_n
                    line_k_data(i, k1) = DataGridView101.Item(i, j).Value
                Next i
                k1 += 1
            End If
        Next j

        '3. paste on old
        k = 0
        k1 = 0
        ' Bottom-up order matters here. When row j is tested, only rows j and below have been
        ' rewritten, so Rows(j-1).Selected still holds the original selection. Example with rows
        ' A,B,C,D and B selected: line_data=[B] and line_k_data=[D,C,A]. Row 3 gets D, row 2 gets
        ' B (selected), row 1 gets C and row 0 gets A, giving A,C,B,D.
        For j = n To 0 Step -1
            ' A row whose upper neighbour is selected takes that row, so each selected row moves
            ' down one and the other rows keep their order.
            If j > 0 AndAlso DataGridView101.Rows(j - 1).Selected Then
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, j).Value = line_data(i, k)
                    DataGridView101.Rows(j).Selected = True
                Next i
                k += 1
            Else
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, j).Value = line_k_data(i, k1)
                    DataGridView101.Rows(j).Selected = False
                Next i
                k1 += 1
            End If
        Next j


        '6. réécrire
        Put_data()

    End Sub

    Private Sub ComboBox_koz_size_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ComboBox_koz_size.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' 39 is Keys.Right and 13 is Keys.Return, so Right arrow or Enter moves on to koz_sec.
        Select Case KeyCode
            Case 39, 13
                koz_sec.Focus()
        End Select
    End Sub

    Private Sub ComboBox_koz_size_KeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_koz_size.KeyPress
        Dim txt As String
        Dim i As Short

        ' KeyPress is raised before the typed character reaches Text, so the filter uses the text
        ' as it stood before this key.
        txt = Trim(ComboBox_koz_size.Text)
        i = 0

        ' InStr returns a position, and under Option Strict Off any nonzero position counts as
        ' True. "SH-" is tested before "H-" because text containing "SH-" also contains "H-". Only
        ' the first matching family is used, and text with none of the prefixes leaves the list as
        ' it was.
        If InStr(1, txt, "SH-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            ' Bounds such as koz_sh_n are inclusive. An entry is kept when it contains the typed
            ' text anywhere, compared case-sensitively.
            For i = 0 To koz_sh_n
                If InStr(1, koz_sh_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_sh_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "H-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_h_n
                If InStr(1, koz_h_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_h_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "I-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_i_n
                If InStr(1, koz_i_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_i_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "[-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_c_n
                If InStr(1, koz_c_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_c_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "C-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_lc_n
                If InStr(1, koz_lc_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_lc_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "□-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_box_n
                If InStr(1, koz_box_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_box_s(i))
                End If
            Next i

        ElseIf InStr(1, txt, "○-") Then
            ComboBox_koz_size.Items.Clear()
            ComboBox_koz_size.SelectionStart = ComboBox_koz_size.Text.Length
            For i = 0 To koz_pip_n
                If InStr(1, koz_pip_s(i), txt) Then
                    ComboBox_koz_size.Items.Add(koz_pip_s(i))
                End If
            Next i
        End If


    End Sub

    Private Sub ComboBox_koz_size_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_koz_size.LostFocus

    End Sub

    Private Sub ComboBox_koz_size_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_koz_size.Enter
        ' Selecting everything on entry lets the next typed size replace the old one.
        ComboBox_koz_size.SelectAll()
    End Sub

    Private Sub Koz_sec_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles koz_sec.Enter
        Dim i As Integer
        Dim myflg As Boolean
        Dim koz_h As Double
        Dim koz_b As Double
        Dim msg As String

        ' Clearing first means koz_sec stays empty when the size is blank or rejected.
        koz_sec.Text = ""
        If Len(Trim(ComboBox_koz_size.Text)) <= 0 Then
            Exit Sub
        End If

        myflg = False

        ' The loop does not stop on a match, so with duplicate keys the last match wins. myflg
        ' keeps the column table from being searched after a girder match.
        For i = 0 To koz_gir_n
            If koz_gir_f(i) = Trim(ComboBox_koz_size.Text) Then
                ComboBox_koz_size.Text = koz_gir_s(i)
                myflg = True
            End If
        Next i

        If Not myflg Then
            For i = 0 To koz_col_n
                If koz_col_f(i) = Trim(ComboBox_koz_size.Text) Then
                    ComboBox_koz_size.Text = koz_col_s(i)
                End If
            Next i
        End If

        koz_b = 0 : koz_h = 0 : msg = ""
        Calc_Koz_Internal_Dimensions(ComboBox_koz_size.Text, koz_b, koz_h, msg)
        ' A non-empty msg after the call counts as failure: it is shown and koz_sec stays blank.
        If Len(Trim(msg)) > 0 Then
            ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Example: width 150 and height 300 give "150.000*300.000".
        koz_sec.Text = Trim(Format(koz_b, "0.000")) & "*" & Trim(Format(koz_h, "0.000"))
        Me.koz_sec.Focus()
        Me.koz_sec.SelectAll()

    End Sub

    Private Sub Koz_sec_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles koz_sec.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Select Case KeyCode
            ' 37 is Keys.Left and 38 is Keys.Up; either one sends focus back to the size combo
            ' box.
            Case 37, 38
                ComboBox_koz_size.Focus()
        End Select
    End Sub

End Class
