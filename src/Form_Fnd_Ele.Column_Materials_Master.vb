' Wires the entry fields of Form_Fnd_Ele into a keyboard-driven entry order and fills some fields
' from master lists. Each KeyDown handler treats End as closing the form and Home as jumping to
' bfu. Up, or Left with the caret at the start, goes to the previous field, and Down or Return
' goes to the next. Leaving cey or c_h redraws the picture through Draw_Pict1_Fnd_Ele, and cey
' also accepts the letters D or U as shorthand for an offset computed from fly and the column
' size. Entering one of the six fields Fcon to Rwak stores its name in the shared Master_Potision
' and rebuilds ListBox_mas; clicking an item writes it back into the field that Master_Potision
' names and moves focus on, so Master_Potision must be set before either Set_ListBox_Master or
' ListBox_mas_Click runs.
Option Strict Off
Option Explicit On
Partial Public Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

    '座標データ格納

    'リストボックスポジション
    'マスタデータ代入用

    Private Sub cey_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cey.KeyDown
        ' KeyEventArgs.KeyCode is the key without modifier bits, so each comparison below matches
        ' the key whether or not Shift, Ctrl or Alt is held.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier flags above bit 16 (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division by &H10000 turns them into 1, 2 and 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' End and Home are checked first and take priority, so they work from any caret position;
        ' this pattern repeats in every KeyDown handler in this file.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            ' Up, Down/Return and Left are separate Ifs, but they test different keys, so at most
            ' one of them moves the focus on a single key press.
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.cex.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.c_h.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                ' Left leaves the box only when the caret is already at the start, so inside the
                ' text Left still moves the caret as usual.
                If Me.cey.SelectionStart = 0 Then
                    Me.cex.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises the vertical position entry and then redraws, so the picture always reflects the
    ''' value left in cey.
    ''' </summary>
    Private Sub cey_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cey.Leave
        Dim w_moji As String
        w_moji = Me.cey.Text
        ' Uppercasing first means that a lower-case d or u is also recognised by the comparisons
        ' below.
        Me.cey.Text = StrConv(w_moji, VbStrConv.Uppercase)
        Dim w_cdx, w_cdy, w_fly As Double
        ' Val returns 0 for blank or non-numeric text, so an empty size field counts as zero in
        ' the formulas.
        w_cdx = Val(Me.cdx.Text)
        w_cdy = Val(Me.cdy.Text)
        w_fly = Val(Me.fly.Text)
        ' With no usable cdy but a positive cdx, the column is treated as square. For example, cdx
        ' 600 and cdy blank give w_cdy = 600.
        If w_cdy <= 0 And w_cdx > 0 Then w_cdy = w_cdx
        ' D puts the column edge on one face of fly and U on the other. For example, fly 1000 and
        ' cdy 600 give D = -500 + 300 = -200 and U = 500 - 300 = 200. Any other text, including a
        ' number, is left as typed.
        If Me.cey.Text = "D" Then
            ' With Option Strict Off, the Double result is converted implicitly to the string
            ' stored in Text.
            Me.cey.Text = -w_fly / 2 + w_cdy / 2
        ElseIf Me.cey.Text = "U" Then
            Me.cey.Text = w_fly / 2 - w_cdy / 2
        End If
        ' Redraws even when no letter was replaced, so a typed numeric offset is shown too.
        Call Draw_Pict1_Fnd_Ele()
    End Sub

    ''' <summary>
    ''' Selecting everything on entry lets a new value overwrite the old one, and it also puts
    ''' SelectionStart at 0, which the Left handling relies on.
    ''' </summary>
    Private Sub c_h_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_h.Enter
        Me.c_h.SelectAll()
    End Sub

    Private Sub c_h_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles c_h.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.cey.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                ' Down or Return passes to the type combo box, which continues the chain below.
                Me.Combo_Ctyp.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                ' SelectAll on entry leaves SelectionStart at 0, so pressing Left right after
                ' entering jumps back to cey instead of collapsing the selection.
                If Me.c_h.SelectionStart = 0 Then
                    Me.cey.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A changed c_h value is only seen by the picture after this redraw.
    ''' </summary>
    Private Sub c_h_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_h.Leave
        Call Draw_Pict1_Fnd_Ele()
    End Sub

    Private Sub Combo_Ctyp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Ctyp.Enter
    End Sub

    ''' <summary>
    ''' Only Return advances from this combo box; Up and Down are not taken over here, so they keep
    ''' their normal ComboBox behaviour of changing the selected item.
    ''' </summary>
    Private Sub Combo_Ctyp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Ctyp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Return Then
                Me.thop.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                ' For a ComboBox, SelectionStart refers to the caret in its edit portion, so Left
                ' at the start of the text steps back to c_h.
                If Me.Combo_Ctyp.SelectionStart = 0 Then
                    Me.c_h.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_Ctyp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Ctyp.Leave
    End Sub

    ''' <summary>
    ''' When thop is empty and the column type text contains 柱型, entering the field proposes 2-D13;
    ''' text that is already there is never overwritten.
    ''' </summary>
    Private Sub thop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles thop.Enter
        If Len(Trim(Me.thop.Text)) <= 0 Then
            '上段ホゾがない場合の処理
            If InStr(1, Me.Combo_Ctyp.Text, "柱型") Then
                If Len(Trim(Me.thop.Text)) <= 0 Then
                    Me.thop.Text = "2-D13"
                End If
            End If
        End If
        ' Selecting all after filling the default means the user can type over the proposed value
        ' straight away.
        Me.thop.SelectAll()
    End Sub

    Private Sub thop_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles thop.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Combo_Ctyp.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Combo_Cig.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.thop.SelectionStart = 0 Then
                    Me.Combo_Ctyp.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub thop_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles thop.Leave

    End Sub

    ''' <summary>
    ''' A blank Combo_Cig is filled with 一般地業 on entry; an existing choice is kept.
    ''' </summary>
    Private Sub Combo_Cig_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Cig.Enter
        If Len(Trim(Me.Combo_Cig.Text)) <= 0 Then
            Me.Combo_Cig.Text = "一般地業"
        End If
    End Sub

    Private Sub Combo_Cig_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Cig.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            ' As with Combo_Ctyp, only Return advances, so Up and Down stay with the combo box's
            ' item selection.
            If KeyCode = System.Windows.Forms.Keys.Return Then
                Me.stc.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Combo_Cig.SelectionStart = 0 Then
                    Me.thop.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_Cig_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Cig.Leave
    End Sub

    Private Sub stc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stc.Enter
        If Len(Trim(Me.stc.Text)) <= 0 Then
        End If
        ' Selecting all on entry lets typing replace the value and keeps SelectionStart at 0 for
        ' the Left step back to Combo_Cig.
        Me.stc.SelectAll()
    End Sub

    Private Sub stc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Combo_Cig.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.sai.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.stc.SelectionStart = 0 Then
                    Me.Combo_Cig.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub stc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stc.Leave

    End Sub

    Private Sub sai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sai.Enter
        If Len(Trim(Me.sai.Text)) <= 0 Then
        End If
        ' Selecting all on entry lets typing replace the value and keeps SelectionStart at 0 for
        ' the Left step back to stc.
        Me.sai.SelectAll()
    End Sub

    Private Sub sai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sai.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.stc.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.dew.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.sai.SelectionStart = 0 Then
                    Me.stc.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub sai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sai.Leave

    End Sub

    Private Sub dew_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dew.Enter
        ' Selecting all on entry lets typing replace the value and keeps SelectionStart at 0 for
        ' the Left step back to sai.
        Me.dew.SelectAll()
    End Sub

    Private Sub dew_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dew.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.sai.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.kai.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.dew.SelectionStart = 0 Then
                    Me.sai.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub dew_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dew.Leave

    End Sub

    Private Sub kai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Enter
        ' Selecting all on entry lets typing replace the value and keeps SelectionStart at 0 for
        ' the Left step back to dew.
        Me.kai.SelectAll()
    End Sub

    Private Sub kai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kai.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.dew.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Combo_rap.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.kai.SelectionStart = 0 Then
                    Me.dew.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub kai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Leave

    End Sub

    Private Sub Combo_rap_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Enter
    End Sub

    ''' <summary>
    ''' Return leaves this chain for Cnam; Left at the start of the text steps back to kai.
    ''' </summary>
    Private Sub Combo_rap_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_rap.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Cnam.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Combo_rap.SelectionStart = 0 Then
                    Me.kai.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_rap_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_rap.Leave

    End Sub

    ''' <summary>
    ''' Master_Potision is assigned before Set_ListBox_Master because that routine picks the list
    ''' contents from it; reversing the two lines would show the previous field's list.
    ''' </summary>
    Private Sub Fcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fcon.Enter
        Master_Potision = "Fcon"
        Call Set_ListBox_Master()
        Me.Fcon.SelectAll()
    End Sub

    ''' <summary>
    ''' Fcon is where the Fcon to Rwak cycle starts, so it handles no Up or Left step back; Down or
    ''' Return goes on to Fwak.
    ''' </summary>
    Private Sub Fcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fcon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Fwak.Focus()
            End If
        End If
    End Sub

    Private Sub Fcon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fcon.Leave
    End Sub

    Private Sub Fwak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fwak.Enter
        ' The list is switched to the frame master list for Fwak before the text is selected.
        Master_Potision = "Fwak"
        Call Set_ListBox_Master()
        Me.Fwak.SelectAll()
    End Sub

    Private Sub Fwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Fcon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Ccon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Fwak.SelectionStart = 0 Then
                    Me.Fcon.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Fwak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fwak.Leave
    End Sub

    Private Sub Ccon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ccon.Enter
        ' Ccon gets the same concrete master list as Fcon.
        Master_Potision = "Ccon"
        Call Set_ListBox_Master()
        Me.Ccon.SelectAll()
    End Sub

    Private Sub Ccon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Ccon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Fwak.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Cwak.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Ccon.SelectionStart = 0 Then
                    Me.Fwak.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Ccon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ccon.Leave
    End Sub

    Private Sub Cwak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cwak.Enter
        ' Cwak gets the same frame master list as Fwak.
        Master_Potision = "Cwak"
        Call Set_ListBox_Master()
        Me.Cwak.SelectAll()
    End Sub

    Private Sub Cwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Cwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Ccon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Rcon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Cwak.SelectionStart = 0 Then
                    Me.Ccon.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Cwak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cwak.Leave
    End Sub

    Private Sub Rcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rcon.Enter
        ' For Rcon, Set_ListBox_Master may use the 地業 master instead of the concrete master,
        ' depending on Fj_rap_kbn.
        Master_Potision = "Rcon"
        Call Set_ListBox_Master()
        Me.Rcon.SelectAll()
    End Sub

    Private Sub Rcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Rcon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Cwak.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                Me.Rwak.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Rcon.SelectionStart = 0 Then
                    Me.Cwak.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Rcon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rcon.Leave
    End Sub

    Private Sub Rwak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rwak.Enter
        ' Rwak uses the same list choice as Rcon, not the frame master list used by Fwak and Cwak.
        Master_Potision = "Rwak"
        Call Set_ListBox_Master()
        Me.Rwak.SelectAll()
    End Sub

    Private Sub Rwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Rwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then
            Me.bfu.Focus()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.Rcon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
                ' Down or Return from Rwak wraps round to Fcon, closing the six-field cycle.
                Me.Fcon.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.Rwak.SelectionStart = 0 Then
                    Me.Rcon.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Rwak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rwak.Leave
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox_mas from the master arrays chosen by Master_Potision. Each item is
    ''' formatted so that ListBox_mas_Click can copy or parse it straight back into the form fields.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        Dim i As Short
        Dim w1 As String, w2 As String, w3 As String
        Dim wst() As Object
        Dim wks As Short, wkl As Short

        ' The list is cleared first, so a Master_Potision value not matched below leaves it empty
        ' rather than showing the previous field's items.
        ListBox_mas.Items.Clear()
        Select Case Master_Potision
            Case "柱リスト"
                ' The loop bound is inclusive, so entries 0 to Col_n are read. Blank codes are
                ' skipped, so a list index need not equal the array index.
                wkl = Col_n
                i = 0
                Do While i <= wkl
                    If Len(Trim(Col_fu(i))) > 0 Then
                        ' The code, X and Y values are padded by FixStr to widths 10, 5 and 5 and
                        ' joined with a pipe; ListBox_mas_Click splits on that pipe and trims the
                        ' padding off.
                        w1 = Module_Sharing_Addition.FixStr(Col_fu(i), 10)   '符号
                        w2 = Module_Sharing_Addition.FixStr(Col_dx(i), 5)    'X
                        w3 = Module_Sharing_Addition.FixStr(Col_dy(i), 5)    'Y
                        ListBox_mas.Items.Add(w1 & "|" & w2 & "|" & w3)
                    End If
                    i = i + 1
                Loop
            Case "杭リスト"
                ' Pile entries 0 to Kui_n are read the same way, skipping blank codes and joining
                ' code and pile symbol with a pipe.
                wkl = Kui_n
                i = 0
                Do While i <= wkl
                    If Len(Trim(Kui_fu(i))) > 0 Then
                        w1 = Module_Sharing_Addition.FixStr(Kui_fu(i), 10)   '符号
                        w2 = Module_Sharing_Addition.FixStr(Kui_kk(i), 5)    '杭記号
                        ListBox_mas.Items.Add(w1 & "|" & w2)
                    End If
                    i = i + 1
                Loop

            Case "Fcon", "Ccon", "Rcon", "Rwak"
                ' wst is sized 0 to 15 before Line_Analysis_IO fills it from each master record.
                wks = 15
                ReDim wst(wks)
                ' Only Rcon and Rwak can switch to the mas_cig_nam list, and only when Fj_rap_kbn
                ' contains 地業. A nonzero InStr position counts as found.
                If (Master_Potision = "Rcon" Or Master_Potision = "Rwak") And InStr(1, Fj_rap_kbn, "地業") Then
                    wkl = mas_cig_n
                    i = 0
                    Do While i <= wkl
                        If Len(Trim(mas_cig_nam(i))) > 0 Then
                            Call Line_Analysis_IO(mas_cig_nam(i), wst, wks)
                            ' Fields 2 to 6 of the analysed record are joined with underscores,
                            ' and this whole string is what a click later copies into the field.
                            ListBox_mas.Items.Add(wst(2) & "_" & wst(3) & "_" & wst(4) & "_" & wst(5) & "_" & wst(6))
                        End If
                        i = i + 1
                    Loop
                Else
                    ' Fcon, Ccon, and Rcon or Rwak without 地業, all read the concrete master
                    ' mas_con_nam from 0 to mas_con_n.
                    wkl = mas_con_n
                    i = 0
                    Do While i <= wkl
                        If Len(Trim(mas_con_nam(i))) > 0 Then
                            Call Line_Analysis_IO(mas_con_nam(i), wst, wks)
                            ListBox_mas.Items.Add(wst(2) & "_" & wst(3) & "_" & wst(4) & "_" & wst(5) & "_" & wst(6))
                        End If
                        i = i + 1
                    Loop
                End If

            Case "Fwak", "Cwak"
                wks = 15
                ReDim wst(wks)
                ' Fwak and Cwak both read the frame master mas_wak_nam from 0 to mas_wak_n with
                ' the same five-field format.
                wkl = mas_wak_n
                i = 0
                Do While i <= wkl
                    If Len(Trim(mas_wak_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_wak_nam(i), wst, wks)
                        ListBox_mas.Items.Add(wst(2) & "_" & wst(3) & "_" & wst(4) & "_" & wst(5) & "_" & wst(6))
                    End If
                    i = i + 1
                Loop

        End Select
    End Sub

    ''' <summary>
    ''' Copies the clicked item into the field that Master_Potision names, then moves focus the same
    ''' way Return would from that field.
    ''' </summary>
    Private Sub ListBox_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click
        Dim w_buf As String
        Dim w_dx As String
        ' A click that selects nothing leaves every field unchanged.
        If ListBox_mas.SelectedIndex < 0 Then Exit Sub
        Select Case Master_Potision
            Case "柱リスト"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ' For an item such as "C1" padded to 10, a pipe, "600" padded to 5, a pipe, and
                ' "700" padded to 5, w_dx holds everything after the first pipe. Cnam then
                ' receives C1, and cdx and cdy receive 600 and 700 split at the second pipe.
                w_dx = Trim(Mid(w_buf, InStr(1, w_buf, "|") + 1))
                Cnam.Text = Trim(Mid(w_buf, 1, InStr(1, w_buf, "|") - 1))
                cdx.Text = Trim(Mid(w_dx, 1, InStr(1, w_dx, "|") - 1))
                cdy.Text = Trim(Mid(w_dx, InStr(1, w_dx, "|") + 1))
                ' Focus goes to Cnam and the picture is redrawn so the chosen column size is shown
                ' at once.
                Cnam.Focus()
                Call Draw_Pict1_Fnd_Ele()
                Exit Sub
            Case "杭リスト"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ' The pile item has a single pipe: the code before it goes to Knam and the pile
                ' symbol after it goes to kku.
                Knam.Text = Trim(Mid(w_buf, 1, InStr(1, w_buf, "|") - 1))
                kku.Text = Trim(Mid(w_buf, InStr(1, w_buf, "|") + 1))
                Knam.Focus()
                Call Draw_Pict1_Fnd_Ele()
                Exit Sub
            Case "Fcon"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ' The whole underscore-joined item is copied as is. Moving focus to Fwak then
                ' fires Fwak_Enter, which switches Master_Potision and rebuilds the list.
                Fcon.Text = Trim(w_buf)
                Fwak.Focus()
                Exit Sub
            Case "Fwak"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Fwak.Text = Trim(w_buf)
                ' Each master case passes focus to the same next field as its Return key, so the
                ' list follows the user through the cycle.
                Ccon.Focus()
                Exit Sub
            Case "Ccon"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Ccon.Text = Trim(w_buf)
                Cwak.Focus()
                Exit Sub
            Case "Cwak"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Cwak.Text = Trim(w_buf)
                Rcon.Focus()
                Exit Sub
            Case "Rcon"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Rcon.Text = Trim(w_buf)
                Rwak.Focus()
                Exit Sub

            Case "Rwak"
                w_buf = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Rwak.Text = Trim(w_buf)
                ' Choosing an item for Rwak wraps focus back to Fcon, matching Rwak's Down or
                ' Return key.
                Fcon.Focus()
                Exit Sub
        End Select
    End Sub
End Class
