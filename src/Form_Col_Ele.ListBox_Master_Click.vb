' Copies the item clicked in the master list box into one of the form's input boxes, choosing the
' target from Master_Potision and, for most cases, from Ste_Combo_Syu and Ste_Combo_Pos. The
' handler only reads these fields, so they must name the intended target before the click. Two
' cases keep only the text before an underscore separator. The last six cases trim the item and
' move focus through Fcon, Fwak, FwakR, Ccon, Cwak and CwakR, then back to Fcon.
Partial Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    Private Sub ListBox_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click

        Dim j As Integer

        ' Clicking empty space leaves the index at -1; leaving here avoids reading Items(-1).
        If ListBox_mas.SelectedIndex < 0 Then Exit Sub

        Select Case Master_Potision
            Case "鋼材"
                If Ste_Combo_Syu = "母材X" Then
                    ' The box is found by a name built from prefix and position, for example "bzx"
                    ' with position 2 gives "bzx2", so that name must exist on TabPage3.
                    TabPage3.Controls("bzx" & Ste_Combo_Pos).Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                    TabPage3.Controls("bzx" & Ste_Combo_Pos).Select()
                ElseIf Ste_Combo_Syu = "母材Y" Then
                    TabPage3.Controls("bzy" & Ste_Combo_Pos).Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                    TabPage3.Controls("bzy" & Ste_Combo_Pos).Select()
                End If
            Case "継手"
                Dim jtmp As String

                ' InStr counts from 1, so j > 1 needs at least one character before the separator:
                ' for "AB__c", j is 3 and Mid keeps "AB". An item without "__" gives 0 and changes
                ' nothing.
                j = InStr(1, ListBox_mas.Items(ListBox_mas.SelectedIndex), "__")
                If j > 1 Then
                    jtmp = Mid(ListBox_mas.Items(ListBox_mas.SelectedIndex), 1, j - 1)
                    If Ste_Combo_Pos = 0 Then
                        jtx.Text = jtmp
                    ElseIf Ste_Combo_Pos = 1 Then
                        jty.Text = jtmp
                    End If
                End If

            Case "鋼種ﾌﾗﾝｼﾞ"
                ' Positions 0 to 3 map to x0, y0, x1, y1; any other position is ignored.
                If Ste_Combo_Pos = 0 Then
                    zfx0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 1 Then
                    zfy0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 2 Then
                    zfx1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 3 Then
                    zfy1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                End If
            Case "鋼種ｳｴｯﾌﾞ"
                If Ste_Combo_Pos = 0 Then
                    zwx0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 1 Then
                    zwy0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 2 Then
                    zwx1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 3 Then
                    zwy1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                End If
            Case "S柱脚"
                Dim jtmp As String

                ' This uses the same prefix rule as 継手, but the separator here is three
                ' underscores.
                j = InStr(1, ListBox_mas.Items(ListBox_mas.SelectedIndex), "___")
                If j > 1 Then
                    jtmp = Mid(ListBox_mas.Items(ListBox_mas.SelectedIndex), 1, j - 1)
                    Bpl_nam.Text = jtmp
                End If
            Case "Fcon"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ' Focus moves to the next field so that successive picks fill the fields in order.
                Fcon.Text = Trim(s)
                Fwak.Focus()
            Case "Fwak"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Fwak.Text = Trim(s)
                FwakR.Focus()
            Case "FwakR"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                FwakR.Text = Trim(s)
                Ccon.Focus()

            Case "Ccon"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Ccon.Text = Trim(s)
                Cwak.Focus()
            Case "Cwak"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Cwak.Text = Trim(s)
                CwakR.Focus()

            Case "CwakR"
                Dim s As String
                s = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                CwakR.Text = Trim(s)
                ' Focus wraps back to Fcon, which closes the cycle.
                Fcon.Focus()

        End Select

    End Sub

End Class
