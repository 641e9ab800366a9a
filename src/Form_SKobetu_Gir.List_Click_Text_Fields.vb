' Routes picks from the List_mas master list into the field that last took focus, and moves the
' keyboard through the girder pickup fields in a fixed order. The shared field master_nam ties the
' two together: several Enter handlers set it and call Set_List_master, and List_mas_Click
' branches on it to decide which box or grid cell gets the picked line. The text-box Enter
' handlers pad an empty box with four spaces and select all of it. The Leave handlers here trim
' the box where needed and call Put_Data, so every exit from a field stores the current values.
' KeyDown handlers step focus forward on Enter, Right or Down and backward on Left or Up, and the
' End key closes the form.
Option Strict Off
Option Explicit On
Partial Public Class Form_SKobetu_Gir
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Handles a click in List_mas. Nothing happens when no item is selected or the item is blank;
	''' otherwise it writes a value chosen by master_nam and then calls Put_Data.
	''' </summary>
	Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click
		
        '--------------------------------------------------------------
        '     リストマスターの値を選択したとき。
        '-------------------------------------------------------------
        If List_mas.SelectedIndex < 0 Then Exit Sub

        Dim buf_line As String
        Dim buf_shokiti As String
        Dim list_index As Integer

        ' buf_line is the whole trimmed item and goes to fields that take free text, such as floor
        ' names, street names, welding and coating entries.
        buf_line = Trim(List_mas.Items(List_mas.SelectedIndex))
        ' buf_shokiti keeps only the first 10 characters, trimmed, and goes to code fields such as
        ' the girder sign and support signs. For example, an item that holds "G1" padded to 10
        ' columns and then a description yields "G1".
        buf_shokiti = Trim(Strings.Left(List_mas.Items(List_mas.SelectedIndex), 10))
        list_index = List_mas.SelectedIndex

        ' An item that is all spaces stops here, so it writes nothing and skips Put_Data.
        If Len(Trim(buf_line)) <= 0 Then Exit Sub


        '----------------------------------------------
        '---
        '"手計算"
        '---

        If master_nam = "手計算" Then

            ' Rows.Add inserts the row ahead of the new-row placeholder. DataGrid101_Cell_Y is
            ' then set to the added row.
            If DataGridView101.CurrentRow.IsNewRow = True Then
                ' When the current row is not the placeholder, DataGrid101_Cell_Y keeps its
                ' earlier value, so it must already point at the row being edited.
                DataGrid101_Cell_Y = DataGridView101.Rows.Add()
            End If

            ' The column of the current cell picks the target. Columns 0, 1 and 3 take the whole
            ' line and move the cursor one column to the right, so successive clicks fill the row
            ' from left to right. Column 2 is parsed instead, and any other column writes nothing,
            ' although Put_Data still runs.
            Select Case DataGridView101.CurrentCellAddress.X
                Case 0
                    DataGridView101.Item(0, DataGrid101_Cell_Y).Value = buf_line
                    DataGridView101.CurrentCell = DataGridView101.Item(1, DataGrid101_Cell_Y)

                Case 1
                    DataGridView101.Item(1, DataGrid101_Cell_Y).Value = buf_line
                    DataGridView101.CurrentCell = DataGridView101.Item(2, DataGrid101_Cell_Y)

                Case 3
                    DataGridView101.Item(3, DataGrid101_Cell_Y).Value = buf_line
                    DataGridView101.CurrentCell = DataGridView101.Item(4, DataGrid101_Cell_Y)

                Case 2  '' BOLT Flg抽出
                    Dim List_Row_Count As Short
                    Dim OBJ(20) As Object
                    List_Row_Count = 20

                    ' ReDim with List_Row_Count = 20 gives OBJ the slots 0 through 20 and clears
                    ' their values before Line_Analysis_IO fills them.
                    ReDim OBJ(List_Row_Count)

                    ' After the call, OBJ slots 0 to 4 are spread over the row. Slot 0 goes to
                    ' column 2 and also picks the bolt rule below. Slot 1 goes to column 4, slot 3
                    ' to column 6, slot 4 to column 14, and slot 2 to column 5 when it is not
                    ' blank.
                    Call Line_Analysis_IO(buf_line, OBJ, List_Row_Count) ''' 現在数値抽出、判定
                    DataGridView101.Item(2, DataGrid101_Cell_Y).Value = OBJ(0)
                    DataGridView101.Item(4, DataGrid101_Cell_Y).Value = OBJ(1)
                    DataGridView101.Item(6, DataGrid101_Cell_Y).Value = OBJ(3)
                    DataGridView101.Item(14, DataGrid101_Cell_Y).Value = OBJ(4)
                    ''  ﾎﾞﾙﾄ名の指定
                    If Len(Trim(OBJ(2))) > 0 Then
                        ' A non-blank slot 2 replaces column 5 outright. When it is blank, column
                        ' 5 is left alone except for the prefix rules below.
                        DataGridView101.Item(5, DataGrid101_Cell_Y).Value = OBJ(2)
                    Else
                        ' For these three bolt types, column 5 becomes exactly "L=" unless it
                        ' already contains "L=" somewhere. For example, "L=60" stays as it is,
                        ' while "M16" is replaced, not prefixed.
                        If OBJ(0) = "HTB" Or OBJ(0) = "普通ﾎﾞﾙﾄ" Or OBJ(0) = "ｱﾝｶｰﾎﾞﾙﾄ" Then
                            buf_line = DataGridView101.Item(5, DataGrid101_Cell_Y).Value
                            If InStr(1, DataGridView101.Item(5, DataGrid101_Cell_Y).Value, "L=") = 0 Then
                                DataGridView101.Item(5, DataGrid101_Cell_Y).Value = "L="
                            End If
                        ElseIf OBJ(0) = "ｽﾀｯﾄﾞﾎﾞﾙﾄ" Then
                            ' A stud bolt gets "H=" by the same rule. Any other value of slot 0
                            ' leaves column 5 unchanged.
                            If InStr(1, DataGridView101.Item(5, DataGrid101_Cell_Y).Value, "H=") = 0 Then
                                DataGridView101.Item(5, DataGrid101_Cell_Y).Value = "H="
                            End If

                        End If
                    End If
                    ' The cursor always ends on column 5 in edit mode. BeginEdit(True) opens the
                    ' cell with its content selected.
                    DataGridView101.CurrentCell = DataGridView101.Item(5, DataGrid101_Cell_Y)
                    DataGridView101.BeginEdit(True)

            End Select

        ElseIf master_nam = "区分梁符号" Then
            '---
            '"区分梁符号"
            '---

            DataGridView1.CurrentCell = DataGridView1.Item(2, DataGrid1_Cell_Y)
            ' The current cell moves to column 2 before column 1 receives the code. Then editing
            ' begins on column 2.
            DataGridView1.Item(1, DataGrid1_Cell_Y).Value = buf_shokiti

            DataGridView1.BeginEdit(True)
            ' gfu is set before Get_Gir_jnt_sig runs, so anything that reads gfu there sees the
            ' picked code.
            gfu.Text = buf_shokiti
            Call Get_Gir_jnt_sig()

        ElseIf master_nam = "拾い梁符号" Then
            '---
            '"拾い梁符号"
            '---
            gfu.Text = buf_shokiti
            ' The code goes to both gfu and Label_G. No grid cell is written in this case.
            Label_G.Text = buf_shokiti
            Call Get_Gir_jnt_sig()

        ElseIf master_nam = "層名1" Then
            '---
            '"層名1"
            '---

            DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
            ' The whole line goes to column 3 of the current DataGridView1 row, and the cursor
            ' moves on to column 4.
            DataGridView1.Item(3, DataGrid1_Cell_Y).Value = buf_line

        ElseIf master_nam = "層名2" Then
            '---
            '"層名2"
            '---
            DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
            ' Column 4 takes the line, and the cursor moves to column 5 with editing started.
            DataGridView1.Item(4, DataGrid1_Cell_Y).Value = buf_line

            DataGridView1.BeginEdit(True)

        ElseIf master_nam = "工事区分" Then
            '---
            '"工事区分"
            '---

            DataGridView1.Item(6, DataGrid1_Cell_Y).Value = buf_line

        ElseIf master_nam = "ｉ端通り名" Then
            '---
            '"ｉ端通り名"
            '---
            inam.Text = buf_line
            ' Focusing jnam fires Jnam_Enter, which switches master_nam to "ｊ端通り名" and reloads the
            ' list, so the next click fills jnam instead of inam.
            jnam.Focus()

        ElseIf master_nam = "ｊ端通り名" Then
            '---
            '"ｊ端通り名"
            '---
            jnam.Text = buf_line
            ' Spnl_Enter does not change master_nam. A further click therefore still writes into
            ' jnam.
            spnl.Focus()

        ElseIf master_nam = "i端支点梁柱" Then
            '---
            '"i端支点梁柱"
            '---
            cfuL.Text = buf_shokiti
            ' Support signs take the 10-column code, not the full line.
            cyoL.Focus()

        ElseIf master_nam = "j端支点梁柱" Then
            '---
            '"j端支点梁柱"
            '---
            cfuR.Text = buf_shokiti

            cyoR.Focus()

        ElseIf InStr(1, master_nam, "継手") <> 0 Then
            '---
            '"継手"
            '---
            Dim sik As Integer
            ' The joint entries are cut at the first "__" in the untrimmed item. For example,
            ' "J1__desc" gives sik = 3 and the code "J1". A missing "__", or one at the very start
            ' (sik = 1), writes nothing.
            sik = InStr(1, List_mas.Items(List_mas.SelectedIndex), "__")

            If sik > 1 Then
                buf_shokiti = Mid(List_mas.Items(List_mas.SelectedIndex), 1, sik - 1)

                ' The match uses the full-width "ｉ端" and "ｊ端" that JntL_Enter and JntR_Enter store
                ' in master_nam.
                If InStr(1, master_nam, "ｉ端") <> 0 Then
                    jntL.Text = buf_shokiti
                    jntR.Focus()
                ElseIf InStr(1, master_nam, "ｊ端") <> 0 Then
                    jntR.Text = buf_shokiti
                    ' After the j-end joint is filled, focus skips past the connection fields to
                    ' Center_l.
                    Center_l.Focus()
                End If
            End If

        ElseIf InStr(1, master_nam, "仕口") <> 0 Then
            '---
            '"仕口符号"
            '---
            Dim sik As Integer
            ' The connection-sign entries use the same "__" split as the joint entries, so for
            ' example "S2__desc" yields "S2".
            sik = InStr(1, List_mas.Items(List_mas.SelectedIndex), "__")

            If sik > 1 Then
                buf_shokiti = Mid(List_mas.Items(List_mas.SelectedIndex), 1, sik - 1)

                If InStr(1, master_nam, "ｉ端") <> 0 Then
                    ' The i-end sign fills sigL and moves on to sigR. The j-end sign fills sigR
                    ' and then jumps to Center_l.
                    sigL.Text = buf_shokiti
                    sigR.Focus()
                ElseIf InStr(1, master_nam, "ｊ端") <> 0 Then
                    sigR.Text = buf_shokiti
                    Center_l.Focus()
                End If
            End If

        ElseIf InStr(1, master_nam, "めっき") <> 0 Then
            '---
            '"めっき処理"
            '---
            mekki_Kom.Text = buf_line
        ElseIf InStr(1, master_nam, "溶接") <> 0 Then

            ' The welding keys use the half-width "i端" and "j端". The six positions form a chain in
            ' which each pick fills one box and moves focus to the next, and the last one, the
            ' j-end web, moves to sabi_Kom.
            If InStr(1, master_nam, "i端ﾌﾗﾝｼﾞ上端") <> 0 Then
                You_Fu_i.Text = buf_line
                You_Fd_i.Focus()
            ElseIf InStr(1, master_nam, "i端ﾌﾗﾝｼﾞ下端") <> 0 Then
                You_Fd_i.Text = buf_line
                You_W_i.Focus()
            ElseIf InStr(1, master_nam, "i端ｳｴﾌﾞ") <> 0 Then
                You_W_i.Text = buf_line
                You_Fu_j.Focus()
            ElseIf InStr(1, master_nam, "j端ﾌﾗﾝｼﾞ上端") <> 0 Then
                You_Fu_j.Text = buf_line
                You_Fd_j.Focus()
            ElseIf InStr(1, master_nam, "j端ﾌﾗﾝｼﾞ下端") <> 0 Then
                You_Fd_j.Text = buf_line
                You_W_j.Focus()
            ElseIf InStr(1, master_nam, "j端ｳｴﾌﾞ") <> 0 Then
                You_W_j.Text = buf_line
                sabi_Kom.Focus()
            End If

        ElseIf InStr(1, master_nam, "耐火") <> 0 Then
            '---
            '"耐火"
            '---

            If InStr(1, master_nam, "天端") <> 0 Then

                ' A key that contains "天端" fills taika_Ten and moves to mekki_Kom. Any other
                ' fire-protection key fills taika_Kom and moves to taika_Pos.
                taika_Ten.Text = buf_line
                mekki_Kom.Focus()
            Else
                taika_Kom.Text = buf_line
                taika_Pos.Focus()

            End If

        ElseIf InStr(1, master_nam, "錆止") <> 0 Then
            '---
            '"錆止め"
            '---
            sabi_Kom.Text = buf_line
            ' The rust-prevention text goes to sabi_Kom, and focus moves to sabi_Pos for the next
            ' entry.
            sabi_Pos.Focus()
        End If

        ' Put_Data runs for every non-blank pick, even when master_nam matched no branch, and it
        ' runs after the focus change, so a Leave handler that fired during that change has
        ' already stored the values once.
        Put_Data()

    End Sub
    ''' <summary>
    ''' Checks the current DataGridView1 row and stops at the first problem with an information
    ''' message. It gives no result back to its caller.
    ''' </summary>
    Private Sub Data_Check()

        ' A Y value below zero means there is no current cell at all.
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The last row is rejected as well, since it is the placeholder row when adding rows is
        ' enabled. For example, with RowCount = 5, rows 0 to 3 pass and row 4 fails.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The required columns are 0, 1, 3, 4 and 5, and column 2 is not checked. A cell holding
        ' only spaces counts as missing.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Exit Sub
    End Sub

    Private Sub Combo_calc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Enter
        ' Combo_calc writes its hint to Label_mes. The other fields in this form write theirs to
        ' Label_Gir.
        Label_mes.Text = "★省略時　自動計算"
	End Sub
	
    ''' <summary>
    ''' KeyData \ &amp;H10000 shifts the modifier flags down, so Shift becomes 1, Control 2 and Alt
    ''' 4.
    ''' </summary>
    Private Sub Combo_calc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_calc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        ' Marking Left and Right as handled keeps the combo box from acting on those keys, so they
        ' only move focus.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        ' Key code 13 is Enter. Both Enter and Right move forward to Combo_hou.
        If KeyCode = 13 Then
            Combo_hou.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            Combo_hou.Focus()
        End If

    End Sub

    Private Sub Combo_calc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Leave

        Call Put_Data()
    End Sub

    Private Sub Combo_calc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.TextChanged

    End Sub

    Private Sub Combo_hou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hou.Enter
        Label_Gir.Text = "★拾い対称の梁の方向(X or Y 必須です）"
    End Sub

    ''' <summary>
    ''' Enter and Right go to Combo_pos, Left returns to Combo_calc, and End closes the form.
    ''' </summary>
    Private Sub Combo_hou_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hou.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        If KeyCode = 13 Then
            Combo_pos.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            Combo_pos.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            Combo_calc.Focus()
        End If

    End Sub

    Private Sub Combo_hou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hou.Leave
        Call Put_Data()
    End Sub

    Private Sub Combo_pos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_pos.Enter
        Label_Gir.Text = "★拾い方法の指定"
    End Sub
    ''' <summary>
    ''' Enter and Right go to Combo_yoko, and Left returns to Combo_hou.
    ''' </summary>
    Private Sub Combo_pos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        If KeyCode = 13 Then
            Combo_yoko.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            Combo_yoko.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            Combo_hou.Focus()
        End If

    End Sub

    Private Sub Combo_pos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_pos.Leave
        ' The color is refreshed before Put_Data stores the position choice.
        Call Set_Color("梁位置")
        Call Put_Data()
    End Sub
    Private Sub Combo_pos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_pos.TextChanged
        ' Recoloring on every text change keeps the highlight in step while the user is still
        ' choosing.
        Call Set_Color("梁位置")
    End Sub

    Private Sub Combo_yoko_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_yoko.Enter
        Label_Gir.Text = "★拾い方法の指定"

    End Sub
    ''' <summary>
    ''' Enter and Right go to spn_siki, and Left returns to Combo_pos.
    ''' </summary>
    Private Sub Combo_yoko_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_yoko.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        If KeyCode = 13 Then
            spn_siki.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            spn_siki.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            Combo_pos.Focus()
        End If

    End Sub
    Private Sub Combo_yoko_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_yoko.Leave
        Call Put_Data()
    End Sub

    Private Sub Spn_siki_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_siki.Enter
        ' An empty box gets four spaces, and then everything is selected, so the first keystroke
        ' replaces the padding. Spn_siki_Leave trims the padding off again.
        If Len(Trim(spn_siki.Text)) <= 0 Then
            spn_siki.Text = "    "
        End If
        spn_siki.SelectAll()

    End Sub

    ''' <summary>
    ''' In the text boxes, Left and Right leave the field only when the caret is at the edge, so the
    ''' arrows still move inside the text. Up always goes back, and Down or Enter always goes
    ''' forward.
    ''' </summary>
    Private Sub Spn_siki_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn_siki.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then Combo_yoko.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            ' For example, with "120" and the caret at 0, Left goes to Combo_yoko. With the caret
            ' at 1, Left just moves the caret.
            If spn_siki.SelectionStart = 0 Then

                Combo_yoko.Focus()
                Exit Sub
            End If
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then inam.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            ' Right leaves only when the caret is after the last character. For "120", that means
            ' SelectionStart = 3.
            If spn_siki.SelectionStart = Len(spn_siki.Text) Then

                inam.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub Spn_siki_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_siki.Leave
        ' Trimming removes the padding from the Enter handler before Put_Data reads the value.
        spn_siki.Text = Trim(spn_siki.Text)

        Call Put_Data()
    End Sub
    'UPGRADE_WARNING: イベント Inam.Enter は、これとの対話を整列する必要があるときによく発生します。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3E1BF3D0-1F85-475A-85C4-20327AA1C4FD"' をクリックしてください。
    Private Sub Inam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Enter
        ' Besides padding and selecting, entering inam colors the i-end region and sets
        ' master_nam, so List_mas_Click writes street names into inam.
        If Len(Trim(inam.Text)) <= 0 Then
            inam.Text = "    "
        End If
        inam.SelectAll()
        Call Set_Color("i端")
        Label_Gir.Text = "★拾い対称の梁の左端の通り名、省略可(ﾒﾓです)"
        master_nam = "ｉ端通り名"
        Call Set_List_master()
    End Sub

    Private Sub Inam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles inam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then spn_siki.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If inam.SelectionStart = 0 Then

                spn_siki.Focus()
                Exit Sub
            End If
        End If

        ' Down or Enter moves to jnam, which sets master_nam to the j-end key.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then jnam.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If inam.SelectionStart = Len(inam.Text) Then

                jnam.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub Inam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Leave
        ' The trimmed street name is what Put_Data stores.
        inam.Text = Trim(inam.Text)

        Call Put_Data()
    End Sub
    'UPGRADE_WARNING: イベント Jnam.Enter は、これとの対話を整列する必要があるときによく発生します。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3E1BF3D0-1F85-475A-85C4-20327AA1C4FD"' をクリックしてください。
    Private Sub Jnam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Enter
        ' Entering jnam switches the list and the click target to the j-end street name.
        If Len(Trim(jnam.Text)) <= 0 Then
            jnam.Text = "    "
        End If
        jnam.SelectAll()
        Call Set_Color("j端")
        Label_Gir.Text = "★拾い対称の梁の右端の通り名、省略可(ﾒﾓです)"
        master_nam = "ｊ端通り名"
        Call Set_List_master()
    End Sub

    Private Sub Jnam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jnam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then inam.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If jnam.SelectionStart = 0 Then

                inam.Focus()
                Exit Sub
            End If
        End If

        ' Down, Enter or Right at the end of the text moves to spnl.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then spnl.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If jnam.SelectionStart = Len(jnam.Text) Then

                spnl.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub Jnam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Leave
        ' Trimming here undoes the four-space padding added on Enter.
        jnam.Text = Trim(jnam.Text)

        Call Put_Data()
    End Sub
    'UPGRADE_WARNING: イベント Spnl.Enter は、これとの対話を整列する必要があるときによく発生します。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3E1BF3D0-1F85-475A-85C4-20327AA1C4FD"' をクリックしてください。
    Private Sub Spnl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnl.Enter
        ' The span box pads and colors like the others but leaves master_nam and the list as they
        ' were.
        If Len(Trim(spnl.Text)) <= 0 Then
            spnl.Text = "    "
        End If
        spnl.SelectAll()
        Call Set_Color("スパン")
        Label_Gir.Text = "★拾い対称の梁の通り間の長さ、省略可(自動計算しないなら)"
    End Sub

    Private Sub Spnl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spnl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then inam.Focus() : Exit Sub
        ' Up, and Left with the caret at 0, both move to inam.
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If spnl.SelectionStart = 0 Then

                inam.Focus()
                Exit Sub
            End If
        End If

        ' Moving forward goes to the i-end joint form combo.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then Combo_jntL.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If spnl.SelectionStart = Len(spnl.Text) Then

                Combo_jntL.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub Spnl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnl.Leave
        ' The span is trimmed before Put_Data stores it.
        spnl.Text = Trim(spnl.Text)

        Call Put_Data()
    End Sub

    Private Sub Gfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu.Enter
        ' gfu only shows a hint on Enter. Its text is filled by the girder-sign list picks.
        Label_Gir.Text = "★拾い対称の梁符号"
    End Sub

    Private Sub Combo_jntL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_jntL.Enter
        ' Both the combo and jntlL color the "i端継手長" region, so the highlight stays the same
        ' across the pair.
        Label_Gir.Text = "★継手距離の形態"
        Call Set_Color("i端継手長")
    End Sub

    Private Sub Combo_jntL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_jntL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        ' As in the other combos, Left and Right are marked handled and only move focus: Right
        ' goes to jntlL and Left goes to inam.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        If KeyCode = 13 Then
            jntlL.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            jntlL.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            inam.Focus()
        End If

    End Sub

    Private Sub Combo_jntL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_jntL.Leave
        Call Put_Data()
    End Sub

    Private Sub JntlL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntlL.Enter
        ' The i-end joint length box uses the same pad, select and trim cycle as the other text
        ' boxes.
        If Len(Trim(jntlL.Text)) <= 0 Then
            jntlL.Text = "    "
        End If
        jntlL.SelectAll()
        Call Set_Color("i端継手長")
        Label_Gir.Text = "★継手距離入力"
    End Sub

    Private Sub JntlL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jntlL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then Combo_jntL.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If jntlL.SelectionStart = 0 Then

                Combo_jntL.Focus()
                Exit Sub
            End If
        End If

        ' Down, Enter or Right at the end of the text moves to Combo_jntR.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then Combo_jntR.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If jntlL.SelectionStart = Len(jntlL.Text) Then

                Combo_jntR.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub JntlL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntlL.Leave
        ' The length is trimmed before Put_Data stores it.
        jntlL.Text = Trim(jntlL.Text)

        Call Put_Data()
    End Sub

    Private Sub Combo_jntR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_jntR.Enter
        ' Both the j-end combo and jntlR color the "j端継手長" region.
        Label_Gir.Text = "★継手距離の形態"
        Call Set_Color("j端継手長")
    End Sub

    Private Sub Combo_jntR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_jntR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True

        End If

        ' Enter and Right go to jntlR, and Left returns to Combo_jntL.
        If KeyCode = 13 Then
            jntlR.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            jntlR.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            Combo_jntL.Focus()
        End If

    End Sub

    Private Sub Combo_jntR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_jntR.Leave
        Call Put_Data()
    End Sub

    Private Sub JntlR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntlR.Enter
        ' The j-end joint length box uses the same padding as the other text boxes.
        If Len(Trim(jntlR.Text)) <= 0 Then
            jntlR.Text = "    "
        End If
        jntlR.SelectAll()
        Call Set_Color("j端継手長")
        Label_Gir.Text = "★継手距離入力"
    End Sub

    Private Sub JntlR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jntlR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then Combo_jntR.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If jntlR.SelectionStart = 0 Then

                Combo_jntR.Focus()
                Exit Sub
            End If
        End If

        ' Down, Enter or Right at the end of the text leaves for Center_l.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then Center_l.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If jntlR.SelectionStart = Len(jntlR.Text) Then

                Center_l.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub JntlR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntlR.Leave
        ' The j-end length is trimmed before Put_Data stores it.
        jntlR.Text = Trim(jntlR.Text)

        Call Put_Data()
    End Sub
    Private Sub JntL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntL.Enter
        ' Entering jntL sets master_nam to "ｉ端継手", so a list pick is cut at "__" into jntL and
        ' focus then moves to jntR.
        If Len(Trim(jntL.Text)) <= 0 Then
            jntL.Text = "    "
        End If
        jntL.SelectAll()
        Call Set_Color("梁左")
        Label_Gir.Text = "★ｉ端継手ﾘｽﾄを入力"
        master_nam = "ｉ端継手"
        Call Set_List_master()
    End Sub

    Private Sub JntL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jntL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then jntL.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If jntL.SelectionStart = 0 Then

                jntL.Focus()
                Exit Sub
            End If
        End If

        ' Down or Enter moves to jntR, whose Enter handler switches the list target to the j-end
        ' joint.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then jntR.Focus() : Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If jntL.SelectionStart = Len(jntL.Text) Then

                jntR.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub JntL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntL.Leave
        If Len(Trim(jntL.Text)) <= 0 Then

        End If
        ' Trimming removes the Enter padding before Put_Data stores the joint code.
        jntL.Text = Trim(jntL.Text)

        Call Put_Data()

    End Sub

    Private Sub JntR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntR.Enter
        ' Entering jntR switches master_nam to "ｊ端継手", so a list pick fills jntR and focus then
        ' moves to Center_l.
        If Len(Trim(jntR.Text)) <= 0 Then
            jntR.Text = "    "
        End If
        jntR.SelectAll()
        Call Set_Color("梁右")
        Label_Gir.Text = "★ｊ端継手ﾘｽﾄを入力"
        master_nam = "ｊ端継手"
        Call Set_List_master()
    End Sub

    Private Sub JntR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jntR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then

            Call Close()
            Exit Sub
        End If


        '．ｋｅｙｄｏｗｎイベント プロシージャで矢印キーが押されたかどうか確認する


        If KeyCode = System.Windows.Forms.Keys.Up Then jntL.Focus() : Exit Sub
        ' Up, and Left with the caret at 0, both return to jntL.
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If jntR.SelectionStart = 0 Then

                jntL.Focus()
                Exit Sub
            End If
        End If

        ' Down or Enter moves on to sigL, the i-end connection sign.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
            sigL.Focus()

            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then

            If jntR.SelectionStart = Len(jntR.Text) Then

                sigL.Focus()
                Exit Sub

            End If
        End If

    End Sub

    Private Sub JntR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jntR.Leave
        If Len(Trim(jntR.Text)) <= 0 Then

        End If
        ' The trimmed j-end joint code is what Put_Data stores.
        jntR.Text = Trim(jntR.Text)

        Call Put_Data()

    End Sub

End Class
