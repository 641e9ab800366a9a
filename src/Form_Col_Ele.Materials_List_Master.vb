' Handles keyboard navigation and master-list lookup for a column element form. Arrow, Enter, Home
' and End keys move focus between entry boxes or close the form. Entering a box records which box
' is active in Master_Potision and refills ListBox_mas with candidates for it. Set_ListBox_Master
' dispatches on that string: it lists either in-memory master entries or lines read from data
' files under Data_Dir, and Line_Analysis_IO splits each line into a fixed-size Object array.
' Combo_master chooses which shape master file is listed, and Add_Text_Combo_mas lists the joint
' and Elp files instead. Files use the fixed file numbers 1 and 201, each opened and closed within
' a single call.
Option Strict Off
Option Explicit On
Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys in the level box: End (35) closes the form and Home (36) jumps to bfu. Up (38) goes
    ''' back to Bpl_nam, and Down (40) or Enter (13) moves on to Combo_ste_syu. Left (37) goes back
    ''' only when the caret is already at the start, so Left still moves the caret within the text.
    ''' </summary>
    Private Sub Bpl_lvl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Bpl_lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier flags from bit 16 upward, so integer division by &H10000
        ' leaves only those bits; Shift gives 1, Control 2 and Alt 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then 'END
            Me.Close()
        Else
            If KeyCode = 36 Then  'home
                bfu.Focus()
            End If
            If KeyCode = 38 Then Bpl_nam.Focus() '上
            If KeyCode = 40 Or KeyCode = 13 Then Combo_ste_syu.Focus() '下 ENTER
            If KeyCode = 37 Then '左
                If Bpl_lvl.SelectionStart = 0 Then
                    Bpl_nam.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the level box passes the value 0, typed as Object, to Put_data.
    ''' </summary>
    Private Sub Bpl_lvl_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bpl_lvl.Leave
        Dim Bpl_code As Object = 0
        Put_data(Bpl_code)
    End Sub

    ''' <summary>
    ''' Each Enter handler for the six section boxes follows the same order. It sets Master_Potision
    ''' first, because Set_ListBox_Master reads it to choose what to list. It then selects all the
    ''' text, so typing replaces the value.
    ''' </summary>
    Private Sub Fcon_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fcon.Enter
        Master_Potision = "Fcon"
        Set_ListBox_Master()
        Fcon.SelectAll()
    End Sub

    Private Sub Fcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fcon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Down or Enter steps forward through the ring Fcon, Fwak, Ccon, Cwak, CwakR and back to
        ' Fcon; Fcon has no Up or Left target.
        If KeyCode = 40 Or KeyCode = 13 Then Fwak.Focus()
    End Sub

    Private Sub Fcon_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fcon.Leave

    End Sub

    Private Sub Fwak_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fwak.Enter
        Master_Potision = "Fwak"
        Set_ListBox_Master()
        Fwak.SelectAll()
    End Sub

    ''' <summary>
    ''' Up steps back to the previous box, and so does Left with the caret at position 0; with the
    ''' caret further in, Left moves within the text instead.
    ''' </summary>
    Private Sub Fwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then Fcon.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then Ccon.Focus()
        If KeyCode = 37 Then
            If Fwak.SelectionStart = 0 Then Fcon.Focus()
        End If
    End Sub

    Private Sub Fwak_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fwak.Leave

    End Sub

    Private Sub FwakR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FwakR.Enter
        Master_Potision = "FwakR"
        Set_ListBox_Master()
        FwakR.SelectAll()
    End Sub

    ''' <summary>
    ''' FwakR uses the same targets as Fwak: Up goes to Fcon, and Down or Enter goes to Ccon.
    ''' </summary>
    Private Sub FwakR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles FwakR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then Fcon.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then Ccon.Focus()
        If KeyCode = 37 Then
            If FwakR.SelectionStart = 0 Then Fcon.Focus()
        End If
    End Sub

    Private Sub FwakR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FwakR.Leave

    End Sub

    Private Sub Ccon_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ccon.Enter
        Master_Potision = "Ccon"
        Set_ListBox_Master()
        Ccon.SelectAll()
    End Sub

    Private Sub Ccon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Ccon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then Fwak.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then Cwak.Focus()
        If KeyCode = 37 Then
            If Ccon.SelectionStart = 0 Then Fwak.Focus()
        End If
    End Sub

    Private Sub Ccon_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ccon.Leave

    End Sub

    Private Sub Cwak_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cwak.Enter
        Master_Potision = "Cwak"
        Set_ListBox_Master()
        Cwak.SelectAll()
    End Sub

    Private Sub Cwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Cwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then Ccon.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then CwakR.Focus()
        If KeyCode = 37 Then
            If Cwak.SelectionStart = 0 Then Ccon.Focus()
        End If
    End Sub

    Private Sub Cwak_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cwak.Leave
    End Sub

    Private Sub CwakR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CwakR.Enter
        Master_Potision = "CwakR"
        Set_ListBox_Master()
        CwakR.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter from CwakR wraps around to Fcon, which closes the ring.
    ''' </summary>
    Private Sub CwakR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CwakR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then Ccon.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then Fcon.Focus()
        If KeyCode = 37 Then
            If CwakR.SelectionStart = 0 Then Ccon.Focus()
        End If
    End Sub

    Private Sub CwakR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CwakR.Leave
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox_mas for whichever box last set Master_Potision. Select Case only jumps to
    ''' one of five labelled blocks, and each ends in Exit Sub or End Sub, so exactly one block
    ''' runs. An unknown position leaves the list empty because it was cleared first. Fcon and Ccon
    ''' share one block, and all four wak boxes share another.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        Dim N As Short
        Dim Line_Data_element() As Object
        Dim siz_name_number As Short
        N = 0
        ListBox_mas.Items.Clear()
        Select Case Master_Potision
            Case "Fcon"
                GoTo con_ele
            Case "Ccon"
                GoTo con_ele
            Case "Fwak"
                GoTo wak_ele
            Case "Cwak"
                GoTo wak_ele
            Case "FwakR"
                GoTo wak_ele
            Case "CwakR"
                GoTo wak_ele
            Case "鋼材"
                GoTo jnt_ele
            Case "鋼種ﾌﾗﾝｼﾞ"
                GoTo sz_ele
            Case "鋼種ｳｴｯﾌﾞ"
                GoTo sz_ele
            Case "S柱脚"
                GoTo Bpl_ele
            Case Else
                Exit Sub
        End Select
con_ele:
        ' ReDim to 15 gives 16 slots, indices 0 to 15, which Line_Analysis_IO fills from the
        ' entry. The list shows fields 2 to 6 joined by underscores, so fields a, b, c, d, e
        ' appear as a_b_c_d_e.
        siz_name_number = 15
        ReDim Line_Data_element(siz_name_number)
        For N = 0 To mas_con_n
            ' Blank or whitespace-only master entries are skipped, so the list can be shorter than
            ' mas_con_n + 1.
            If Len(Trim(mas_con_nam(N))) > 0 Then
                Call Line_Analysis_IO(mas_con_nam(N), Line_Data_element, siz_name_number)
                ListBox_mas.Items.Add(Line_Data_element(2) & "_" & Line_Data_element(3) & "_" & Line_Data_element(4) & "_" & Line_Data_element(5) & "_" & Line_Data_element(6))
            End If
        Next
        Exit Sub
wak_ele:
        siz_name_number = 15
        ReDim Line_Data_element(siz_name_number)
        ' Works like the con block but reads mas_wak_nam, so all four wak boxes show one shared
        ' list.
        For N = 0 To mas_wak_n
            If Len(Trim(mas_wak_nam(N))) > 0 Then
                Call Line_Analysis_IO(mas_wak_nam(N), Line_Data_element, siz_name_number)
                ListBox_mas.Items.Add(Line_Data_element(2) & "_" & Line_Data_element(3) & "_" & Line_Data_element(4) & "_" & Line_Data_element(5) & "_" & Line_Data_element(6))
            End If
        Next

        Exit Sub
jnt_ele:
        Dim ele_base_syu As String
        Dim sss As String
        Dim id_num As Short
        Dim yy As Integer
        Dim gg As String
        ' Any X in Ste_Combo_Syu selects the bzx boxes, otherwise bzy. The control name is that
        ' prefix plus Ste_Combo_Pos, looked up by name among TabPage3's controls.
        If InStr(1, Ste_Combo_Syu, "X") <> 0 Then
            ele_base_syu = "bzx"
        Else
            ele_base_syu = "bzy"
        End If
        ' A control with that exact name must exist on TabPage3, because the string indexer yields
        ' Nothing otherwise and reading Text would then throw.
        sss = TabPage3.Controls(ele_base_syu & Ste_Combo_Pos).Text
        id_num = 0
        If Len(sss) > 0 Then
            ' The shape prefix is the text before the first hyphen. For "CT-..." the hyphen is at
            ' 3, gg is "CT" and id_num becomes 1. An empty text, no hyphen, a hyphen at position 1
            ' or an unlisted prefix all leave id_num at 0.
            yy = InStr(1, sss, "-")
            gg = ""
            If yy > 1 Then
                gg = Mid(sss, 1, yy - 1)
                If gg = "H" Then id_num = 0
                If gg = "CT" Then id_num = 1
                If gg = "L" Then id_num = 2
                If gg = "[" Then id_num = 3
                If gg = "I" Then id_num = 4
                If gg = "FB" Then id_num = 5
                If gg = "M" Then id_num = 6
                If gg = "C" Then id_num = 7
                If gg = "SH" Then id_num = 8
                If gg = "ST" Then id_num = 9
                If gg = "BH" Then id_num = 10
                If gg = "BT" Then id_num = 11
                If gg = "□" Then id_num = 12
                If gg = "○" Then id_num = 13
            End If
        End If

        ' The combo is reloaded with every shape name and set to the name at id_num. This means
        ' mas_koz_name and mas_koz_file need an entry at that index, which can be up to 13.
        Combo_master.Items.Clear()
        For N = 0 To mas_koz_n
            Combo_master.Items.Add(mas_koz_name(N))
        Next
        Combo_master.Text = mas_koz_name(id_num)
        ListBox_mas.Items.Clear()
        Dim FILENAME As String
        FILENAME = Data_Dir & "\" & mas_koz_file(id_num)
        ' Dir returns an empty string when the file is absent, and the FileLen check skips empty
        ' files; either case leaves the list empty without opening anything.
        If Len(Dir(FILENAME, FileAttribute.Normal)) > 0 Then
            If FileLen(FILENAME) > 0 Then
                ' File number 1 must not already be open, or FileOpen raises an error; it is
                ' closed again after the loop.
                FileOpen(1, FILENAME, OpenMode.Input)
                siz_name_number = 15
                Dim DAT_Line As String
                Dim Ele_Num As Integer
                ReDim Line_Data_element(siz_name_number)
                DAT_Line = ""
                Ele_Num = 0
                Do Until EOF(1)
                    DAT_Line = LineInput(1)
                    ' The array is re-created for every line, so fields from a longer previous
                    ' line do not carry over. Lines with a blank field 0 are skipped, and field 4
                    ' is the one shown.
                    ReDim Line_Data_element(siz_name_number)
                    Call Line_Analysis_IO(DAT_Line, Line_Data_element, siz_name_number)
                    If Len(Trim(Line_Data_element(0))) > 0 Then
                        ListBox_mas.Items.Add(Line_Data_element(4))
                        Ele_Num = Ele_Num + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        Exit Sub
sz_ele:
        Combo_master.Text = ""
        ListBox_mas.Items.Clear()
        Dim st_siz_line As String
        ' Both steel grade positions read this file and show only field 0 of each non-blank line,
        ' parsed into 11 slots (indices 0 to 10).
        st_siz_line = Data_Dir & "\mas_Steel_Zsyu.dat"
        If Len(Dir(st_siz_line, FileAttribute.Normal)) > 0 Then
            If FileLen(st_siz_line) > 0 Then
                FileOpen(201, st_siz_line, OpenMode.Input)
                Dim Line_Data_steel_siz() As Object
                Dim DAT_Line_steel_siz As String
                siz_name_number = 10
                ReDim Line_Data_steel_siz(siz_name_number)
                DAT_Line_steel_siz = ""
                Do Until EOF(201)
                    DAT_Line_steel_siz = LineInput(201)
                    ReDim Line_Data_steel_siz(siz_name_number)
                    Call Line_Analysis_IO(DAT_Line_steel_siz, Line_Data_steel_siz, siz_name_number)
                    If Len(Trim(Line_Data_steel_siz(0))) > 0 Then
                        ListBox_mas.Items.Add(Line_Data_steel_siz(0))
                    End If
                Loop
                FileClose(201)
            End If
        End If
        Exit Sub
Bpl_ele:
        Dim bpl_name As String
        Combo_master.Text = ""
        ListBox_mas.Items.Clear()
        ' Only lines whose field 1 equals 母材 are listed, shown as field 0 and field 2 joined by
        ' three underscores. With Option Strict Off, this comparison of an Object field to a
        ' string is resolved at run time.
        bpl_name = Data_Dir & "\" & Bpl_Ele_Lst_path
        If Len(Dir(bpl_name, FileAttribute.Normal)) > 0 Then
            If FileLen(bpl_name) > 0 Then
                FileOpen(201, bpl_name, OpenMode.Input)
                siz_name_number = 15
                Dim Line_Data_Bpl() As Object
                Dim DAT_Line_Bpl As String
                ReDim Line_Data_Bpl(siz_name_number)
                DAT_Line_Bpl = ""
                Do Until EOF(201)
                    DAT_Line_Bpl = LineInput(201)
                    ReDim Line_Data_Bpl(siz_name_number)
                    Call Line_Analysis_IO(DAT_Line_Bpl, Line_Data_Bpl, siz_name_number)
                    If Line_Data_Bpl(1) = "母材" Then
                        ListBox_mas.Items.Add(Line_Data_Bpl(0) & "___" & Line_Data_Bpl(2))
                    End If
                Loop
                FileClose(201)
            End If
        End If
    End Sub
    Private Sub Combo_Src_Bas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Src_Bas.SelectedIndexChanged
        ' Copies the chosen text into Col_Src_Bas each time the selection changes.
        Col_Src_Bas = Combo_Src_Bas.Text
    End Sub
    ''' <summary>
    ''' Clears the combo and the list, then lists lines from Ste_Jnt_Lst.dat followed by lines from
    ''' Ste_Elp_Lst.dat. Each line is parsed into 31 slots (0 to 30) and shown as field 1 and field
    ''' 2 joined by three underscores. Lines with an empty field 1 are skipped, but the field is not
    ''' trimmed here, so a field of spaces still counts as filled.
    ''' </summary>
    Private Sub Add_Text_Combo_mas()
        Dim combo_master_file As String
        Dim Line_Data_element() As Object
        Dim siz_name_number As Short
        Dim DAT_Line As String
        Combo_master.Items.Clear()
        Combo_master.Text = ""
        ListBox_mas.Items.Clear()
        combo_master_file = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
        If Len(Dir(combo_master_file, FileAttribute.Normal)) > 0 Then
            If FileLen(combo_master_file) > 0 Then
                FileOpen(201, combo_master_file, OpenMode.Input)
                siz_name_number = 30
                ReDim Line_Data_element(siz_name_number)
                DAT_Line = ""
                Do Until EOF(201)
                    DAT_Line = LineInput(201)
                    ReDim Line_Data_element(siz_name_number)
                    Call Line_Analysis_IO(DAT_Line, Line_Data_element, siz_name_number)
                    If Len(Line_Data_element(1)) > 0 Then
                        ListBox_mas.Items.Add(Line_Data_element(1) & "___" & Line_Data_element(2))
                    End If
                Loop
                FileClose(201)
                ' The second file is read only inside the first file's checks, so if
                ' Ste_Jnt_Lst.dat is missing or empty, Ste_Elp_Lst.dat is not listed either. File
                ' number 201 can be reused because it was closed just above.
                combo_master_file = Data_Dir & "\" & "Ste_Elp_Lst.dat"
                If Len(Dir(combo_master_file, FileAttribute.Normal)) > 0 Then
                    If FileLen(combo_master_file) > 0 Then
                        FileOpen(201, combo_master_file, OpenMode.Input)
                        DAT_Line = ""
                        Do Until EOF(201)
                            DAT_Line = LineInput(201)
                            ReDim Line_Data_element(siz_name_number)
                            Call Line_Analysis_IO(DAT_Line, Line_Data_element, siz_name_number)
                            If Len(Line_Data_element(1)) > 0 Then
                                ListBox_mas.Items.Add(Line_Data_element(1) & "___" & Line_Data_element(2))
                            End If
                        Loop
                        FileClose(201)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the master file for the shape name now in the combo. The trimmed text is matched
    ''' against mas_koz_name in order, and the first match picks the file at the same index in
    ''' mas_koz_file.
    ''' </summary>
    Private Sub Combo_master_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_master.SelectedIndexChanged
        Dim Master_file_name As String = ""
        Dim ell As Short
        Dim siz_name_number As Short
        Dim Line_Data_element() As Object
        Dim DAT_Line As String
        Dim cnt As Integer
        ListBox_mas.Items.Clear()
        Dim NFLG As Boolean = False
        For ell = 0 To mas_koz_n
            If Trim(Combo_master.Text) = mas_koz_name(ell) Then
                Master_file_name = Data_Dir & "\" & mas_koz_file(ell)
                NFLG = True
                Exit For
            End If
        Next
        ' With no matching name, the list stays cleared and the method returns without opening any
        ' file.
        If NFLG = False Then Exit Sub
        If Len(Dir(Master_file_name, FileAttribute.Normal)) > 0 Then
            If FileLen(Master_file_name) > 0 Then
                ' Reading follows the jnt_ele block of Set_ListBox_Master: a line needs a
                ' non-blank field 0 to be listed, and field 4 is shown.
                FileOpen(1, Master_file_name, OpenMode.Input)
                siz_name_number = 15
                ReDim Line_Data_element(siz_name_number)
                DAT_Line = ""
                cnt = 0
                Do Until EOF(1)
                    DAT_Line = LineInput(1)
                    ReDim Line_Data_element(siz_name_number)
                    Call Line_Analysis_IO(DAT_Line, Line_Data_element, siz_name_number)
                    If Len(Trim(Line_Data_element(0))) > 0 Then
                        ListBox_mas.Items.Add(Line_Data_element(4))
                        cnt = cnt + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub

End Class
