' Fills the master-list picker on the girder-element form and mirrors several input boxes into
' display labels. Set_ListBox_Master chooses a source from the category in Master_Potision. That
' source is either a shape-specific data file, the shared steel-grade file, or the in-memory
' tables mas_con_nam and mas_wak_nam. Each nonblank record is split with Line_Analysis_IO, and one
' field or a joined set of fields becomes a ListBox_mas item. The TextChanged handlers copy each
' input box into its label as the user types.
Partial Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

#Region "リストマスターのセット(主桁データにセット)"

    ''' <summary>
    ''' Starts by blanking Combo_master and ListBox_mas, so the categories "継手" and "仕口", and any
    ''' unmatched value, leave both empty.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        Dim i As Short = 0
        Combo_master.Text = ""
        ListBox_mas.Items.Clear()
        Select Case Master_Potision
            Case "母材"
                '主桁タブの形状を判定し、該当の鋼材リストを設定する
                Dim kyo_name As String

                Dim btext As String = TabPage3.Controls("bz" & Ste_Combo_Pos).Text
                Dim kyodo As Short = 0

                If Len(btext) > 0 Then
                    ' Takes the shape prefix from before the first "-". For example, "BH-400x200"
                    ' gives "BH" and index 10. With no dash, a leading dash, or an unknown prefix,
                    ' kyodo stays 0 and the first shape is chosen.
                    Dim ip As Integer = InStr(1, btext, "-")
                    Dim kz As String = ""
                    If ip > 1 Then
                        kz = Mid(btext, 1, ip - 1)
                        If kz = "H" Then
                            kyodo = 0
                        ElseIf kz = "CT" Then
                            kyodo = 1
                        ElseIf kz = "L" Then
                            kyodo = 2
                        ElseIf kz = "[" Then
                            kyodo = 3
                        ElseIf kz = "I" Then
                            kyodo = 4
                        ElseIf kz = "FB" Then
                            kyodo = 5
                        ElseIf kz = "M" Then
                            kyodo = 6
                        ElseIf kz = "C" Then
                            kyodo = 7
                        ElseIf kz = "SH" Then
                            kyodo = 8
                        ElseIf kz = "ST" Then
                            kyodo = 9
                        ElseIf kz = "BH" Then
                            kyodo = 10
                        ElseIf kz = "BT" Then
                            kyodo = 11
                        ElseIf kz = "□" Then
                            kyodo = 12
                        ElseIf kz = "○" Then
                            kyodo = 13
                        End If
                    End If
                End If

                Combo_master.Items.Clear()
                ' The loop bound is inclusive, so mas_koz_name needs mas_koz_n+1 entries. Index 13
                ' must exist in both mas_koz_name and mas_koz_file.
                For i = 0 To mas_koz_n
                    Combo_master.Items.Add(mas_koz_name(i))
                Next
                Combo_master.Text = mas_koz_name(kyodo)
                ListBox_mas.Items.Clear()
                kyo_name = Data_Dir & "\" & mas_koz_file(kyodo)
                ' Dir returns an empty string for a missing file, and empty files are also
                ' skipped. In either case the list stays empty.
                If (Len(Dir(kyo_name)) > 0) Then
                    If (FileLen(kyo_name) > 0) Then
                        ' Uses the fixed file number 1, which must not already be open when this
                        ' runs.
                        FileOpen(1, kyo_name, OpenMode.Input)
                        Dim dz_zyu As Short = 15
                        Dim dz(dz_zyu) As Object
                        Dim text As String = ""
                        Dim cnt As Short = 0
                        While Not EOF(1) = True
                            text = LineInput(1)
                            ' ReDim without Preserve clears dz, so fields from the previous line
                            ' cannot leak into a shorter line.
                            ReDim dz(dz_zyu)
                            Call Line_Analysis_IO(text, dz, dz_zyu)
                            ' Lines whose first field is blank are ignored. Each kept line shows
                            ' its fifth field (index 4).
                            If Len(Trim(dz(0))) > 0 Then
                                ListBox_mas.Items.Add(dz(4))
                                cnt = cnt + 1
                            End If
                        End While
                        FileClose(1)
                    End If
                End If
            Case "鋼種ﾌﾗﾝｼﾞ", "鋼種ｳｴｯﾌﾞ"
                Combo_master.Text = ""
                ListBox_mas.Items.Clear()
                Dim kyo_name As String = Data_Dir & "\mas_Steel_Zsyu.dat"
                If (Len(Dir(kyo_name)) > 0) Then
                    If (FileLen(kyo_name) > 0) Then
                        ' Uses file number 201 and lists the first field of each nonblank line in
                        ' the steel-grade file.
                        FileOpen(201, kyo_name, OpenMode.Input)
                        Dim dz_zyu As Short = 10
                        Dim dz(dz_zyu) As Object
                        Dim text As String = ""
                        While Not EOF(201) = True
                            text = LineInput(201)
                            ReDim dz(dz_zyu)
                            Call Line_Analysis_IO(text, dz, dz_zyu)
                            If Len(Trim(dz(0))) > 0 Then
                                ListBox_mas.Items.Add(dz(0))
                            End If
                        End While
                        FileClose(201)
                    End If
                End If
            Case "継手"

            Case "仕口"

            Case "Zcon"
                Dim den_zyu As Short = 15
                Dim pn(den_zyu) As Object
                For i = 0 To mas_con_n
                    If Len(Trim(mas_con_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_con_nam(i), pn, den_zyu)
                        ' Joins fields 2 through 6 with underscores. For example, fields
                        ' "A","B","C","D","E" give "A_B_C_D_E". Blank table entries are skipped.
                        ListBox_mas.Items.Add(pn(2) & "_" & pn(3) & "_" & pn(4) & "_" & pn(5) & "_" & pn(6))
                    End If
                Next i
            Case "Zwak"
                Dim den_zyu As Short = 15
                Dim pn(den_zyu) As Object
                For i = 0 To mas_wak_n
                    If Len(Trim(mas_wak_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_wak_nam(i), pn, den_zyu)
                        ' Same format as the "Zcon" case, but built from the mas_wak_nam table.
                        ListBox_mas.Items.Add(pn(2) & "_" & pn(3) & "_" & pn(4) & "_" & pn(5) & "_" & pn(6))
                    End If
                Next i
        End Select
    End Sub

#End Region

#Region "表示ラベルへの反映"

    ''' <summary>
    ''' Runs on every edit, including clearing the box, so d_bar always matches bar_k.
    ''' </summary>
    Private Sub Bar_k_TextChanged(sender As Object, e As EventArgs) Handles bar_k.TextChanged
        d_bar.Text = bar_k.Text
    End Sub

    ''' <summary>
    ''' Keeps d_stp1 in step with stp_k1.
    ''' </summary>
    Private Sub Stp_k1_TextChanged(sender As Object, e As EventArgs) Handles stp_k1.TextChanged
        d_stp1.Text = stp_k1.Text
    End Sub

    ''' <summary>
    ''' Keeps d_stp2 in step with stp_k2.
    ''' </summary>
    Private Sub Stp_k2_TextChanged(sender As Object, e As EventArgs) Handles stp_k2.TextChanged
        d_stp2.Text = stp_k2.Text
    End Sub

    ''' <summary>
    ''' Keeps d_har in step with har_k.
    ''' </summary>
    Private Sub Har_k_TextChanged(sender As Object, e As EventArgs) Handles har_k.TextChanged
        d_har.Text = har_k.Text
    End Sub

    ''' <summary>
    ''' Keeps d_hab in step with hab_k.
    ''' </summary>
    Private Sub Hab_k_TextChanged(sender As Object, e As EventArgs) Handles hab_k.TextChanged
        d_hab.Text = hab_k.Text

    End Sub

#End Region

End Class
