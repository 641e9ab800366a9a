' Handles keyboard entry for the form's input boxes and checks the grid's selected row. Each box's
' Enter handler pads a blank box and selects it. Most also pick a field group through Set_Color
' and show a hint in Label_Gir or Label_mes, and some set the shared master_nam before calling
' Set_List_master. KeyDown handlers move focus between neighbouring boxes with Up, Down, Enter,
' Left and Right, and close the form on End. Each Leave handler tidies the box, sometimes blanks
' dependent boxes, and then calls Put_Data, so values go out one field at a time as focus moves.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing.Printing
Imports Excel = Microsoft.Office.Interop.Excel    '-- 参照設定で Microsoft Excel 9.0 Object Library を参照しておくこと
Imports System.Data.OleDb
Imports Microsoft.Office.Interop.Excel
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a fixed series of tests on DataGridView1's current row and stops at the first one that
    ''' fails, showing a single message through the shared smsg and ans fields. It returns nothing,
    ''' so a caller cannot tell from a return value whether the row passed. Columns 0, 1, 3, 4 and 5
    ''' must be non-blank after trimming; column 2 is not tested.
    ''' </summary>
    Private Sub Data_Check()
        ' CurrentCellAddress.Y is -1 when the grid has no current cell, so this covers an empty or
        ' unselected grid.
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The grid's last row is treated the same as no selection: with RowCount 5, rows 0 to 3 go
        ' on to the column tests and row 4 is rejected here.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The cell value is converted to a string and trimmed before its length is taken, so a
        ' cell holding only spaces fails just like an empty string.
        If Len(Trim(CType(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value, String))) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(CType(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value, String))) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(CType(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value, String))) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(CType(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value, String))) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(CType(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value, String))) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' This hint goes to Label_mes, while every other hint in this file goes to Label_Gir.
    ''' </summary>
    Private Sub Combo_calc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Enter
        Label_mes.Text = "★省略時　自動計算"
    End Sub

    ''' <summary>
    ''' Enter and Right both move on to Combo_hou. Left and Right are marked handled first, so the
    ''' combo does not act on them itself, and Left therefore does nothing here.
    ''' </summary>
    Private Sub Combo_calc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_calc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData \ &H10000 shifts the modifier flags down to small numbers: Shift gives 1,
        ' Control gives 2 and Alt gives 4, so Shift+Control gives 3. The key code itself sits in
        ' the low bits and is dropped by the division.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then eventArgs.Handled = True
        If KeyCode = 13 Then Combo_hou.Focus()
        If KeyCode = 39 Then Combo_hou.Focus()
    End Sub

    ''' <summary>
    ''' Put_Data is called from every Leave handler in this file, so moving focus off any box sends
    ''' its value on without a separate save step.
    ''' </summary>
    Private Sub Combo_calc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Leave
        Put_Data()
    End Sub

    Private Sub Combo_calc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.TextChanged

    End Sub

    ''' <summary>
    ''' Entering the direction combo only changes the hint; it does not call Set_Color or touch
    ''' master_nam.
    ''' </summary>
    Private Sub Combo_hou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hou.Enter
        Label_Gir.Text = "★拾い対称の梁の方向(X or Y 必須です）"
    End Sub

    ''' <summary>
    ''' Works the same way as Combo_calc's KeyDown, but Enter and Right move on to inam. Left and
    ''' Right are suppressed before that test.
    ''' </summary>
    Private Sub Combo_hou_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hou.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then eventArgs.Handled = True
        If KeyCode = 13 Then inam.Focus()
        If KeyCode = 39 Then inam.Focus()
    End Sub

    Private Sub Combo_hou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hou.Leave
        Put_Data()
    End Sub

    ''' <summary>
    ''' A blank box gets four spaces and is fully selected, so typing replaces them. The matching
    ''' Leave handler trims them off again, so a box that was visited but not edited is empty again
    ''' before Put_Data runs.
    ''' </summary>
    Private Sub Inam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Enter
        If Len(Trim(inam.Text)) <= 0 Then inam.Text = "    "
        inam.SelectAll()
        ' Set_Color is given a group name. The i-end, j-end and span boxes each pass their own
        ' name, while all the boxes for one column or one beam pass a shared name.
        Set_Color("i端")
        Label_Gir.Text = "★拾い対称の梁の左端の通り名、省略可(ﾒﾓです)"
        ' master_nam is assigned before Set_List_master in every Enter handler here that calls it;
        ' keep that order when editing these handlers.
        master_nam = "ｉ端通り名"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' KeyCode 35 (End) closes the form. 38 (Up) and 37 (Left) go back, and 40 (Down), 13 (Enter)
    ''' and 39 (Right) go forward. KeyDown fires before the caret moves, so SelectionStart still
    ''' shows where the caret was when the key was pressed.
    ''' </summary>
    Private Sub Inam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles inam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then Combo_hou.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then jnam.Focus()
            ' Right leaves only when the caret is at the end of the text, and Left only when it is
            ' at the start. Example: entering a blank box leaves "    " fully selected with
            ' SelectionStart 0, so Left leaves at once, but Right leaves only once SelectionStart
            ' reaches 4.
            If KeyCode = 39 Then If CInt(inam.SelectionStart) = Len(inam.Text) Then jnam.Focus()
            If KeyCode = 37 Then If CInt(inam.SelectionStart) = 0 Then Combo_hou.Focus()
        End If
    End Sub

    Private Sub Inam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Leave
        ' Trimming here removes the padding added on Enter, so Put_Data receives the bare text.
        inam.Text = Trim(inam.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Mirrors Inam_Enter for the j-end grid name, with its own Set_Color group and master_nam
    ''' value.
    ''' </summary>
    Private Sub Jnam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Enter
        If Len(Trim(jnam.Text)) <= 0 Then jnam.Text = "    "
        jnam.SelectAll()
        Set_Color("j端")
        Label_Gir.Text = "★拾い対称の梁の右端の通り名、省略可(ﾒﾓです)"
        master_nam = "ｊ端通り名"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left return to inam; Down, Enter and Right (at the end of the text) go to spn.
    ''' </summary>
    Private Sub Jnam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jnam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then inam.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then spn.Focus()
            If KeyCode = 39 Then If CInt(jnam.SelectionStart) = Len(jnam.Text) Then spn.Focus()
            If KeyCode = 37 Then If CInt(jnam.SelectionStart) = 0 Then inam.Focus()
        End If
    End Sub

    Private Sub Jnam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Leave
        jnam.Text = Trim(jnam.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Unlike the two grid-name boxes, the span box does not set master_nam or call
    ''' Set_List_master.
    ''' </summary>
    Private Sub Spn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn.Enter
        If Len(Trim(spn.Text)) <= 0 Then spn.Text = "    "
        spn.SelectAll()
        Set_Color("スパン")
        Label_Gir.Text = "★拾い対称の梁の通り間の長さ、省略可(自動計算しないなら)"
    End Sub

    ''' <summary>
    ''' Down and Enter go on to uch_w, but Right goes to jnam, and Up and Left go back to inam.
    ''' </summary>
    Private Sub Spn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then inam.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then uch_w.Focus()
            If KeyCode = 39 Then If CInt(spn.SelectionStart) = Len(spn.Text) Then jnam.Focus()
            If KeyCode = 37 Then If CInt(spn.SelectionStart) = 0 Then inam.Focus()
        End If
    End Sub

    Private Sub Spn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn.Leave
        spn.Text = Trim(spn.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' The two floor-name boxes and kai only pad and select on entry. Set_Color, the hint label and
    ''' master_nam keep whatever the previously entered box set.
    ''' </summary>
    Private Sub Znm_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles znm_dn.Enter
        If Len(Trim(znm_dn.Text)) <= 0 Then znm_dn.Text = "    "
        znm_dn.SelectAll()
    End Sub

    ''' <summary>
    ''' Down and Enter lead to znm_up, then kai, then uch_h. Left goes forward to znm_up, and Right
    ''' goes to spn.
    ''' </summary>
    Private Sub Znm_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles znm_dn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then inam.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then znm_up.Focus()
            If KeyCode = 39 Then If CInt(znm_dn.SelectionStart) = Len(znm_dn.Text) Then spn.Focus()
            If KeyCode = 37 Then If CInt(znm_dn.SelectionStart) = 0 Then znm_up.Focus()
        End If
    End Sub

    Private Sub Znm_dn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles znm_dn.Leave
        znm_dn.Text = Trim(znm_dn.Text)
        Put_Data()
    End Sub

    Private Sub Znm_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles znm_up.Enter
        If Len(Trim(znm_up.Text)) <= 0 Then znm_up.Text = "    "
        znm_up.SelectAll()
    End Sub

    ''' <summary>
    ''' Up and Left return to znm_dn; Down and Enter go to kai.
    ''' </summary>
    Private Sub Znm_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles znm_up.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then znm_dn.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then kai.Focus()
            If KeyCode = 39 Then If CInt(znm_up.SelectionStart) = Len(znm_up.Text) Then spn.Focus()
            If KeyCode = 37 Then If CInt(znm_up.SelectionStart) = 0 Then znm_dn.Focus()
        End If
    End Sub

    Private Sub Znm_up_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles znm_up.Leave
        znm_up.Text = Trim(znm_up.Text)
        Put_Data()
    End Sub

    Private Sub Kai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Enter
        If Len(Trim(kai.Text)) <= 0 Then kai.Text = "    "
        kai.SelectAll()
    End Sub

    ''' <summary>
    ''' Down, Enter and Right all go on to uch_h; Up and Left go back to znm_up.
    ''' </summary>
    Private Sub Kai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kai.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then znm_up.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then uch_h.Focus()
            If KeyCode = 39 Then If CInt(kai.SelectionStart) = Len(kai.Text) Then uch_h.Focus()
            If KeyCode = 37 Then If CInt(kai.SelectionStart) = 0 Then znm_up.Focus()
        End If
    End Sub

    Private Sub Kai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Leave
        kai.Text = Trim(kai.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Each box for the left column passes the same group name to Set_Color. Only this code box
    ''' sets master_nam and calls Set_List_master.
    ''' </summary>
    Private Sub CfuL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuL.Enter
        If Len(Trim(cfuL.Text)) <= 0 Then cfuL.Text = "    "
        cfuL.SelectAll()
        Set_Color("左柱")
        Label_Gir.Text = "★左側の柱部材符号。"
        master_nam = "左柱"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left from the left column code go to glvU. Down, Enter and Right step through the
    ''' left column's offset, rotation, width and anchorage boxes.
    ''' </summary>
    Private Sub CfuL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then glvU.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cyoL.Focus()
            If KeyCode = 39 Then If CInt(cfuL.SelectionStart) = Len(cfuL.Text) Then cyoL.Focus()
            If KeyCode = 37 Then If CInt(cfuL.SelectionStart) = 0 Then glvU.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the left column code is left blank, its offset and rotation boxes are emptied before
    ''' Put_Data, so they are not sent without a code. The width cwL and anchorage ctL boxes keep
    ''' their values.
    ''' </summary>
    Private Sub CfuL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuL.Leave
        cfuL.Text = Trim(cfuL.Text)
        If Len(Trim(cfuL.Text)) <= 0 Then
            cyoL.Text = ""
            croL.Text = ""
        End If
        Put_Data()
    End Sub

    Private Sub CyoL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Enter
        If Len(Trim(cyoL.Text)) <= 0 Then cyoL.Text = "    "
        cyoL.SelectAll()
        Set_Color("左柱")
        Label_Gir.Text = "★左柱の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub

    Private Sub CyoL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cfuL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then croL.Focus()
            If KeyCode = 39 Then If CInt(cyoL.SelectionStart) = Len(cyoL.Text) Then croL.Focus()
            If KeyCode = 37 Then If CInt(cyoL.SelectionStart) = 0 Then cfuL.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A non-blank offset is upper-cased so its L, C or R letters are stored in capitals; for
    ''' example " c50 " becomes "C50". The Trim on the next line also turns a box still holding only
    ''' the four padding spaces into "".
    ''' </summary>
    Private Sub CyoL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Leave
        If Len(Trim(cyoL.Text)) > 0 Then cyoL.Text = Trim(cyoL.Text.ToUpper)
        cyoL.Text = Trim(cyoL.Text)
        Put_Data()
    End Sub

    Private Sub CroL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Enter
        If Len(Trim(croL.Text)) <= 0 Then croL.Text = "    "
        croL.SelectAll()
        Set_Color("左柱")
        Label_Gir.Text = "★左柱の回転 90°単位　反時計廻（正）"
    End Sub

    ''' <summary>
    ''' Down and Enter move to the width box cwL; Up and Left go back to the offset box.
    ''' </summary>
    Private Sub CroL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cyoL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cwL.Focus()
            If KeyCode = 39 Then If CInt(croL.SelectionStart) = Len(croL.Text) Then cwL.Focus()
            If KeyCode = 37 Then If CInt(croL.SelectionStart) = 0 Then cyoL.Focus()
        End If
    End Sub

    Private Sub CroL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Leave
        croL.Text = Trim(croL.Text)
        Put_Data()
    End Sub

    Private Sub CwL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwL.Enter
        If Len(Trim(cwL.Text)) <= 0 Then cwL.Text = "    "
        cwL.SelectAll()
        Set_Color("左柱")
        Label_Gir.Text = "★左柱の幅"
    End Sub

    Private Sub CwL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cwL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then croL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then ctL.Focus()
            If KeyCode = 39 Then If CInt(cwL.SelectionStart) = Len(cwL.Text) Then ctL.Focus()
            If KeyCode = 37 Then If CInt(cwL.SelectionStart) = 0 Then croL.Focus()
        End If
    End Sub

    Private Sub CwL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwL.Leave
        cwL.Text = Trim(cwL.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' The anchorage box is the last left-column box; its Set_Color group is still the left-column
    ''' group.
    ''' </summary>
    Private Sub CtL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctL.Enter
        If Len(Trim(ctL.Text)) <= 0 Then ctL.Text = "    "
        ctL.SelectAll()
        Set_Color("左柱")
        Label_Gir.Text = "★左側の横筋の定着長"
    End Sub

    ''' <summary>
    ''' Down, Enter and Right cross from the left column's last box to the right column's code box,
    ''' cfuR.
    ''' </summary>
    Private Sub CtL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ctL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cwL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cfuR.Focus()
            If KeyCode = 39 Then If CInt(ctL.SelectionStart) = Len(ctL.Text) Then cfuR.Focus()
            If KeyCode = 37 Then If CInt(ctL.SelectionStart) = 0 Then cwL.Focus()
        End If
    End Sub

    Private Sub CtL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctL.Leave
        ctL.Text = Trim(ctL.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Mirrors CfuL_Enter for the right column, with its own group name and master_nam value.
    ''' </summary>
    Private Sub CfuR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuR.Enter
        If Len(Trim(cfuR.Text)) <= 0 Then cfuR.Text = "    "
        cfuR.SelectAll()
        Set_Color("右柱")
        Label_Gir.Text = "★右側の柱符号。"
        master_nam = "右柱"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left from the right column code go back to cfuL, the left column code, not to ctL.
    ''' </summary>
    Private Sub CfuR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cfuL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cyoR.Focus()
            If KeyCode = 39 Then If CInt(cfuR.SelectionStart) = Len(cfuR.Text) Then cyoR.Focus()
            If KeyCode = 37 Then If CInt(cfuR.SelectionStart) = 0 Then cfuL.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as CfuL_Leave: a blank right column code empties only cyoR and croR before
    ''' Put_Data.
    ''' </summary>
    Private Sub CfuR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuR.Leave
        cfuR.Text = Trim(cfuR.Text)
        If Len(Trim(cfuR.Text)) <= 0 Then
            cyoR.Text = ""
            croR.Text = ""
        End If
        Put_Data()
    End Sub

    Private Sub CyoR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Enter
        If Len(Trim(cyoR.Text)) <= 0 Then cyoR.Text = "    "
        cyoR.SelectAll()
        Set_Color("右柱")
        Label_Gir.Text = "★右柱の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub

    Private Sub CyoR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cfuR.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then croR.Focus()
            If KeyCode = 39 Then If CInt(cyoR.SelectionStart) = Len(cyoR.Text) Then croR.Focus()
            If KeyCode = 37 Then If CInt(cyoR.SelectionStart) = 0 Then cfuR.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases and trims the right offset the same way CyoL_Leave does for the left one.
    ''' </summary>
    Private Sub CyoR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Leave
        If Len(Trim(cyoR.Text)) > 0 Then cyoR.Text = Trim(cyoR.Text.ToUpper)
        cyoR.Text = Trim(cyoR.Text)
        Put_Data()
    End Sub

    Private Sub CroR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croR.Enter
        If Len(Trim(croR.Text)) <= 0 Then croR.Text = "    "
        croR.SelectAll()
        Set_Color("右柱")
        Label_Gir.Text = "★右柱の回転 90°単位　反時計廻（正）"
    End Sub

    Private Sub CroR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cyoR.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cwR.Focus()
            If KeyCode = 39 Then If CInt(croR.SelectionStart) = Len(croR.Text) Then cwR.Focus()
            If KeyCode = 37 Then If CInt(croR.SelectionStart) = 0 Then cyoR.Focus()
        End If
    End Sub

    Private Sub CroR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles croR.Leave
        croR.Text = Trim(croR.Text)
        Put_Data()
    End Sub

    Private Sub CwR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwR.Enter
        If Len(Trim(cwR.Text)) <= 0 Then cwR.Text = "    "
        cwR.SelectAll()
        Set_Color("右柱")
        Label_Gir.Text = "★右柱の幅"
    End Sub

    Private Sub CwR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cwR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then croR.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then ctR.Focus()
            If KeyCode = 39 Then If CInt(cwR.SelectionStart) = Len(cwR.Text) Then ctR.Focus()
            If KeyCode = 37 Then If CInt(cwR.SelectionStart) = 0 Then croR.Focus()
        End If
    End Sub

    Private Sub CwR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwR.Leave
        cwR.Text = Trim(cwR.Text)
        Put_Data()
    End Sub

    Private Sub CtR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctR.Enter
        If Len(Trim(ctR.Text)) <= 0 Then ctR.Text = "    "
        ctR.SelectAll()
        Set_Color("右柱")
        Label_Gir.Text = "★右側の横筋の定着長"
    End Sub

    ''' <summary>
    ''' The right column's last box passes Down, Enter and Right on to the upper beam code gfuU.
    ''' </summary>
    Private Sub CtR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ctR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cwR.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then gfuU.Focus()
            If KeyCode = 39 Then If CInt(ctR.SelectionStart) = Len(ctR.Text) Then gfuU.Focus()
            If KeyCode = 37 Then If CInt(ctR.SelectionStart) = 0 Then cwR.Focus()
        End If
    End Sub

    Private Sub CtR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctR.Leave
        ctR.Text = Trim(ctR.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Starts the upper beam group; this code box is the only one in the group that sets master_nam
    ''' and calls Set_List_master.
    ''' </summary>
    Private Sub GfuU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuU.Enter
        If Len(Trim(gfuU.Text)) <= 0 Then gfuU.Text = "    "
        gfuU.SelectAll()
        Set_Color("上梁")
        Label_Gir.Text = "★上側の梁符号"
        master_nam = "上梁"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left go to cfuL, so pressing Up on the code boxes cycles gfuD, gfuU, cfuL, glvU.
    ''' </summary>
    Private Sub GfuU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfuU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then cfuL.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then glvU.Focus()
            If KeyCode = 39 Then If CInt(gfuU.SelectionStart) = Len(gfuU.Text) Then glvU.Focus()
            If KeyCode = 37 Then If CInt(gfuU.SelectionStart) = 0 Then cfuL.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A blank upper beam code empties only its level box glvU before Put_Data; the depth gdU and
    ''' anchorage gtU keep their values.
    ''' </summary>
    Private Sub GfuU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuU.Leave
        gfuU.Text = Trim(gfuU.Text)
        If Len(Trim(gfuU.Text)) <= 0 Then glvU.Text = ""
        Put_Data()
    End Sub

    Private Sub GlvU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvU.Enter
        If Len(Trim(glvU.Text)) <= 0 Then glvU.Text = "    "
        glvU.SelectAll()
        Set_Color("上梁")
        Label_Gir.Text = "★上側の梁の天端レベル"
    End Sub

    Private Sub GlvU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glvU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then gfuU.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then gdU.Focus()
            If KeyCode = 39 Then If CInt(glvU.SelectionStart) = Len(glvU.Text) Then gdU.Focus()
            If KeyCode = 37 Then If CInt(glvU.SelectionStart) = 0 Then gfuU.Focus()
        End If
    End Sub

    Private Sub GlvU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvU.Leave
        glvU.Text = Trim(glvU.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' The handler name differs from the gdU box it serves; the Handles clause is what binds it to
    ''' gdU.Enter.
    ''' </summary>
    Private Sub GU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gdU.Enter
        If Len(Trim(gdU.Text)) <= 0 Then gdU.Text = "    "
        gdU.SelectAll()
        Set_Color("上梁")
        Label_Gir.Text = "★上側の梁背"
    End Sub

    Private Sub GdU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gdU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then glvU.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then gtU.Focus()
            If KeyCode = 39 Then If CInt(gdU.SelectionStart) = Len(gdU.Text) Then gtU.Focus()
            If KeyCode = 37 Then If CInt(gdU.SelectionStart) = 0 Then glvU.Focus()
        End If
    End Sub

    Private Sub GdU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gdU.Leave
        gdU.Text = Trim(gdU.Text)
        Put_Data()
    End Sub

    Private Sub GtU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gtU.Enter
        If Len(Trim(gtU.Text)) <= 0 Then gtU.Text = "    "
        gtU.SelectAll()
        Set_Color("上梁")
        Label_Gir.Text = "★縦筋の上側の定着"
    End Sub

    ''' <summary>
    ''' Down, Enter and Right go on from the upper beam's anchorage to the lower beam code gfuD.
    ''' </summary>
    Private Sub GtU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gtU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then gdU.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then gfuD.Focus()
            If KeyCode = 39 Then If CInt(gtU.SelectionStart) = Len(gtU.Text) Then gfuD.Focus()
            If KeyCode = 37 Then If CInt(gtU.SelectionStart) = 0 Then gdU.Focus()
        End If
    End Sub

    Private Sub GtU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gtU.Leave
        gtU.Text = Trim(gtU.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Mirrors GfuU_Enter for the lower beam, with its own group name and master_nam value.
    ''' </summary>
    Private Sub GfuD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuD.Enter
        If Len(Trim(gfuD.Text)) <= 0 Then gfuD.Text = "    "
        gfuD.SelectAll()
        Set_Color("下梁")
        Label_Gir.Text = "★下側の梁符号"
        master_nam = "下梁"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left go back to gfuU; Down, Enter and Right go to the lower beam level glvD.
    ''' </summary>
    Private Sub GfuD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfuD.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then
            Me.Close()
        Else
            If KeyCode = 38 Then gfuU.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then glvD.Focus()
            If KeyCode = 39 Then If CInt(gfuD.SelectionStart) = Len(gfuD.Text) Then glvD.Focus()
            If KeyCode = 37 Then If CInt(gfuD.SelectionStart) = 0 Then gfuU.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A blank lower beam code empties its level box glvD before Put_Data is called.
    ''' </summary>
    Private Sub GfuD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuD.Leave
        gfuD.Text = Trim(gfuD.Text)
        If Len(Trim(gfuD.Text)) <= 0 Then glvD.Text = ""
        Put_Data()
    End Sub

    ''' <summary>
    ''' Pads and selects like the other boxes and keeps the lower-beam Set_Color group that gfuD
    ''' set.
    ''' </summary>
    Private Sub GlvD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvD.Enter
        If Len(Trim(glvD.Text)) <= 0 Then glvD.Text = "    "
        glvD.SelectAll()
        Set_Color("下梁")
        Label_Gir.Text = "★下側の梁の天端レベル"
    End Sub

End Class
