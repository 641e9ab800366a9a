' Drives the steel-section fields of the column element form. Each field's Enter handler sets
' shared selection state and refreshes a master list, each KeyDown handler moves focus along a
' fixed order of fields, and many Leave handlers copy, redraw or store data. The fields come in
' two rows with suffixes 0 and 1, labelled through ss0 and ss1, and Combo_ste_syu decides whether
' row 1 follows row 0 or is entered on its own. The shared fields Master_Potision, Ste_Combo_Pos
' and Ste_Combo_Syu are assigned before Set_ListBox_Master or Add_Text_Combo_mas is called, so the
' state matches the newly focused field when that call runs. In every KeyDown handler, key code 35
' (End) closes the form and 36 (Home) moves focus to bfu, while Up, Down, Enter and Left step to
' neighbouring fields.
Option Strict Off
Option Explicit On
Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

#Region "DH_PI"
    ''' <summary>
    ''' Key handling for dh_pi, the first field of the dh_pi, dh_xn, dh_yn chain. Up, or Left with
    ''' the caret at position 0, goes back to Combo_dh_za. Down (40) or Enter (13) moves on to
    ''' dh_xn.
    ''' </summary>
    Private Sub Dh_pi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dh_pi.KeyDown

        ' KeyCode is compared with raw numbers in these handlers: 35 End, 36 Home, 37 Left, 38 Up,
        ' 40 Down and 13 Enter. These are the same values as the Keys members used in some
        ' branches, such as Keys.Up for 38.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the whole form from whichever field holds focus, not just the current field.
        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            ' Home jumps to bfu from any field. bfu is also where Down or Enter lands from dh_yn.
            bfu.Focus()
        Else
            ' The following If statements are separate rather than ElseIf, but KeyCode holds a
            ' single value, so at most one of them moves focus. A key that matches none of them
            ' leaves focus where it is.
            If KeyCode = Keys.Up Then Combo_dh_za.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then dh_xn.Focus()
            If KeyCode = 37 Then
                ' Left leaves the field only when the caret is already at the start, so Left
                ' inside text still moves the caret. A whole-text selection made on Enter also
                ' starts at 0, so pressing Left right after entering jumps back at once.
                If dh_pi.SelectionStart = 0 Then Combo_dh_za.Focus()
            End If

        End If

    End Sub

    Private Sub Dh_pi_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dh_pi.Leave

    End Sub

#End Region

#Region "DH_XN"
    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the value immediately. For an empty
    ''' box Len returns 0, giving an empty selection.
    ''' </summary>
    Private Sub Dh_xn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dh_xn.Enter
        dh_xn.SelectionStart = 0
        dh_xn.SelectionLength = Len(dh_xn.Text)
        dh_xn.Focus()
    End Sub

    ''' <summary>
    ''' Middle of the dh chain. Up, or Left at caret 0, returns to dh_pi, and Down or Enter moves to
    ''' dh_yn.
    ''' </summary>
    Private Sub Dh_xn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dh_xn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = Keys.Home Then
            bfu.Focus()

        Else
            If KeyCode = Keys.Up Then dh_pi.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then dh_yn.Focus()
            If KeyCode = 37 Then
                If dh_xn.SelectionStart = 0 Then dh_pi.Focus()
            End If


        End If


    End Sub

    Private Sub Dh_xn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dh_xn.Leave

    End Sub
#End Region

#Region "DH_YN"
    Private Sub Dh_yn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dh_yn.Enter
        dh_yn.SelectionStart = 0
        dh_yn.SelectionLength = Len(dh_yn.Text)
        dh_yn.Focus()
    End Sub

    ''' <summary>
    ''' Last field of the dh chain. Down or Enter leaves it for bfu, the same control Home jumps to,
    ''' and Up or Left at caret 0 returns to dh_xn.
    ''' </summary>
    Private Sub Dh_yn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dh_yn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = Keys.Home Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then dh_xn.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then bfu.Focus()
            If KeyCode = 37 Then
                If dh_yn.SelectionStart = 0 Then dh_xn.Focus()
            End If


        End If


    End Sub

    Private Sub Dh_yn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dhk.Leave

    End Sub
#End Region

#Region "格子用ｺﾝﾎﾞ ｱｴｽ"
    ''' <summary>
    ''' Enter (13) moves from this section-kind combo to ss0, and Left at caret 0 goes back to fug.
    ''' Up and Down are not handled here, so they are left to the combo box itself.
    ''' </summary>
    Private Sub Combo_Ste_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_ste_syu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 13 Then ss0.Focus()
            If KeyCode = 37 Then
                If Combo_ste_syu.SelectionStart = 0 Then fug.Focus()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs on both TextChanged and SelectedIndexChanged, so picking an item can run it twice. Each
    ''' run makes the same assignments, so the result is unchanged. Text that matches neither case
    ''' changes nothing.
    ''' </summary>
    Private Sub Combo_ste_syu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ste_syu.TextChanged, Combo_ste_syu.SelectedIndexChanged
        Select Case Combo_ste_syu.Text

            ' In 全断面 mode both row labels read 全断面 and every row-1 value field is overwritten with
            ' its row-0 counterpart. For example, if bzx0 reads ABC, bzx1 becomes ABC, and
            ' anything typed into row 1 before the switch is lost.
            Case "全断面"
                ss0.Text = "全断面"
                ss1.Text = "全断面"
                ' Copies all five value pairs on both axes: base material, flange, web, cover and
                ' the sn fields.
                bzx1.Text = bzx0.Text
                bzy1.Text = bzy0.Text
                zfx1.Text = zfx0.Text
                zfy1.Text = zfy0.Text
                zwx1.Text = zwx0.Text
                zwy1.Text = zwy0.Text
                cvx1.Text = cvx0.Text
                cvy1.Text = cvy0.Text
                snx1.Text = snx0.Text
                sny1.Text = sny0.Text


            ' In 柱頭･柱脚 mode only the labels change, to 柱頭 and 柱脚. Row-1 values are kept as they
            ' are, so a value copied earlier under 全断面 stays until it is edited.
            Case "柱頭･柱脚"
                ss0.Text = "柱頭"
                ss1.Text = "柱脚"

        End Select


    End Sub

    ''' <summary>
    ''' Leaving the combo calls Put_data(0) every time, whether or not the mode text changed.
    ''' </summary>
    Private Sub Combo_Ste_syu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ste_syu.Leave

        Put_data(0)

    End Sub
#End Region

#Region "断面種別変更"

    ''' <summary>
    ''' The chosen section type is stored in the shared Col_Src_typ first, and only then is
    ''' Draw_Pict1_Col_Ele called.
    ''' </summary>
    Private Sub Combo_src_typ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_src_typ.SelectedIndexChanged

        Col_Src_typ = Combo_src_typ.Text

        Draw_Pict1_Col_Ele()

    End Sub

    ''' <summary>
    ''' Enter goes to ss0, the same target as from Combo_ste_syu, and Left at caret 0 goes back to
    ''' Combo_ste_syu. Up and Down are left to the combo.
    ''' </summary>
    Private Sub Combo_src_typ_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_src_typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 13 Then ss0.Focus()


            If KeyCode = 37 Then
                If Combo_src_typ.SelectionStart = 0 Then Combo_ste_syu.Focus()
            End If

        End If


    End Sub
#End Region

#Region "SS0"
    ''' <summary>
    ''' Selects all on entry, as the other text fields do, so typed input replaces the whole label.
    ''' </summary>
    Private Sub Ss0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss0.Enter
        ss0.SelectAll()
    End Sub

    ''' <summary>
    ''' ss0 sits between Combo_ste_syu (reached by Up, or Left at caret 0) and bzx0 (reached by Down
    ''' or Enter).
    ''' </summary>
    Private Sub Ss0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ss0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            ' End
            Me.Close()
            ' Home
        ElseIf KeyCode = Keys.Home Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then Combo_ste_syu.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then bzx0.Focus()
            If KeyCode = 37 Then
                If ss0.SelectionStart = 0 Then Combo_ste_syu.Focus()
            End If


        End If


    End Sub

    Private Sub Ss0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss0.Leave

    End Sub
#End Region

#Region "BZX0"
    ''' <summary>
    ''' Entering a base-material field sets three shared values before Set_ListBox_Master runs: the
    ''' kind 母材X, position 0 and the master category 鋼材. bzx1 uses position 1, so for base material
    ''' the position tracks the row, not the axis.
    ''' </summary>
    Private Sub Bzx0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzx0.Enter
        Ste_Combo_Syu = "母材X"
        Ste_Combo_Pos = 0
        Master_Potision = "鋼材"
        Set_ListBox_Master()
        bzx0.SelectAll()
    End Sub

    Private Sub Bzx0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bzx0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then ss0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zfx0.Focus()
            If KeyCode = 37 Then
                If bzx0.SelectionStart = 0 Then ss0.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Under 全断面 the row-1 twin is synced on every leave. The picture is then redrawn, and
    ''' List_no_Up receives bfu, bb0, dd0, both row-0 base-material texts and an empty last
    ''' argument.
    ''' </summary>
    Private Sub Bzx0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzx0.Leave

        If Combo_ste_syu.Text = "全断面" Then bzx1.Text = bzx0.Text
        Draw_Pict1_Col_Ele()

        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")

    End Sub
#End Region
#Region "FANX0"
    ''' <summary>
    ''' Flange fields use 鋼種ﾌﾗﾝｼﾞ with a position that counts row and axis together: zfx0 is 0, zfy0
    ''' is 1, zfx1 is 2 and zfy1 is 3. The web fields zwx0 to zwy1 use the same 0 to 3 numbering.
    ''' </summary>
    Private Sub Zfx0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfx0.Enter
        Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
        Ste_Combo_Pos = 0
        Set_ListBox_Master()
        zfx0.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, or Left at caret 0, returns to bzx0. Down or Enter continues to the web field zwx0.
    ''' </summary>
    Private Sub Zfx0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zfx0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzx0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zwx0.Focus()
            If KeyCode = 37 Then
                If zfx0.SelectionStart = 0 Then bzx0.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Unlike leaving bzx0, leaving this field only mirrors it into zfx1 under 全断面. No redraw or
    ''' list update follows.
    ''' </summary>
    Private Sub Zfx0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfx0.Leave
        If Combo_ste_syu.Text = "全断面" Then zfx1.Text = zfx0.Text
    End Sub
#End Region

#Region "FACX0"
    ''' <summary>
    ''' Web field for the X axis of row 0, which is position 0 in the 0 to 3 scheme.
    ''' </summary>
    Private Sub Zwx0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwx0.Enter
        Master_Potision = "鋼種ｳｴｯﾌﾞ"
        Ste_Combo_Pos = 0
        Set_ListBox_Master()
        zwx0.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter moves from the X group to bzy0, which starts the Y group of row 0.
    ''' </summary>
    Private Sub Zwx0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zwx0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then zfx0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then bzy0.Focus()
            If KeyCode = 37 Then
                If zwx0.SelectionStart = 0 Then zfx0.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirror only. Leaving a flange or web field of row 0 triggers no redraw.
    ''' </summary>
    Private Sub Zwx0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwx0.Leave
        If Combo_ste_syu.Text = "全断面" Then zwx1.Text = zwx0.Text
    End Sub
#End Region


#Region "BZY0"
    ''' <summary>
    ''' Same setup as bzx0 but with kind 母材Y. The position stays 0 because it marks row 0.
    ''' </summary>
    Private Sub Bzy0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzy0.Enter
        Ste_Combo_Syu = "母材Y"
        Ste_Combo_Pos = 0
        Master_Potision = "鋼材"
        Set_ListBox_Master()
        bzy0.SelectAll()
    End Sub

    Private Sub Bzy0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bzy0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then

            bfu.Focus()

        Else
            ' Keys.Up is the same code 38 that the other handlers write as a literal.
            If KeyCode = Keys.Up Then bzx0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zfy0.Focus()
            If KeyCode = 37 Then
                If bzy0.SelectionStart = 0 Then bzx0.Focus()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Same sequence as Bzx0_Leave: sync under 全断面, redraw, then List_no_Up. Editing either axis
    ''' passes both the X and the Y base-material texts.
    ''' </summary>
    Private Sub Bzy0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzy0.Leave
        If Combo_ste_syu.Text = "全断面" Then bzy1.Text = bzy0.Text

        Draw_Pict1_Col_Ele()


        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")

    End Sub
#End Region

#Region "FANY0"
    ''' <summary>
    ''' Position 1 marks the Y-axis flange of row 0.
    ''' </summary>
    Private Sub Zfy0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfy0.Enter
        Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
        Ste_Combo_Pos = 1
        Set_ListBox_Master()
        zfy0.SelectAll()
    End Sub

    Private Sub Zfy0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zfy0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzy0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zwy0.Focus()
            If KeyCode = 37 Then
                If zfy0.SelectionStart = 0 Then bzy0.Focus()
            End If

        End If
    End Sub

    Private Sub Zfy0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfy0.Leave
        If Combo_ste_syu.Text = "全断面" Then zfy1.Text = zfy0.Text
    End Sub
#End Region

#Region "FACY0"
    ''' <summary>
    ''' Position 1 marks the Y-axis web of row 0.
    ''' </summary>
    Private Sub Zwy0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwy0.Enter
        Master_Potision = "鋼種ｳｴｯﾌﾞ"
        Ste_Combo_Pos = 1
        Set_ListBox_Master()
        zwy0.SelectAll()
    End Sub

    Private Sub Zwy0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zwy0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then zfy0.Focus()
            ' Down or Enter from the last Y field goes to the joint field jtx. The fields cvx0 to
            ' sny0 form their own chain, which also ends at jtx.
            If KeyCode = 40 Or KeyCode = 13 Then jtx.Focus()
            If KeyCode = 37 Then
                If zwy0.SelectionStart = 0 Then zfy0.Focus()
            End If

        End If
    End Sub

    Private Sub Zwy0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwy0.Leave
        If Combo_ste_syu.Text = "全断面" Then zwy1.Text = zwy0.Text
    End Sub
#End Region

#Region "COVX0"
    ''' <summary>
    ''' The cover fields set no shared master state on entry, so Master_Potision and Ste_Combo_Pos
    ''' keep whatever the previously entered field set.
    ''' </summary>
    Private Sub Cvx0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvx0.Enter
        cvx0.SelectAll()
    End Sub

    ''' <summary>
    ''' cvx0 links back to bzy0 on Up, or Left at caret 0, and forward to snx0 on Down or Enter.
    ''' </summary>
    Private Sub Cvx0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cvx0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzy0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then snx0.Focus()
            If KeyCode = 37 Then
                If cvx0.SelectionStart = 0 Then bzy0.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the flange and web fields, each cover and sn field of row 0 redraws the picture after
    ''' its 全断面 sync.
    ''' </summary>
    Private Sub Cvx0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvx0.Leave
        If Combo_ste_syu.Text = "全断面" Then cvx1.Text = cvx0.Text
        Draw_Pict1_Col_Ele()

    End Sub
#End Region

#Region "SNX0"
    Private Sub Snx0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles snx0.Enter
        snx0.SelectAll()
    End Sub

    ''' <summary>
    ''' Going down, the chain runs cvx0, snx0, cvy0, sny0 and then jtx. Up, or Left at caret 0,
    ''' returns from snx0 to cvx0.
    ''' </summary>
    Private Sub Snx0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles snx0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvx0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cvy0.Focus()
            If KeyCode = 37 Then
                If snx0.SelectionStart = 0 Then cvx0.Focus()
            End If

        End If
    End Sub

    Private Sub Snx0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles snx0.Leave
        If Combo_ste_syu.Text = "全断面" Then snx1.Text = snx0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region
#Region "COVY0"
    Private Sub Cvy0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvy0.Enter
        cvy0.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, or Left at caret 0, returns to cvx0 rather than snx0. Down or Enter continues to sny0.
    ''' </summary>
    Private Sub Cvy0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cvy0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvx0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then sny0.Focus()
            If KeyCode = 37 Then
                If cvy0.SelectionStart = 0 Then cvx0.Focus()
            End If

        End If
    End Sub

    Private Sub Cvy0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvy0.Leave
        If Combo_ste_syu.Text = "全断面" Then cvy1.Text = cvy0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "SNY0"
    Private Sub Sny0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sny0.Enter
        sny0.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter ends the row-0 entries at jtx, the same target as from zwy0.
    ''' </summary>
    Private Sub Sny0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sny0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvy0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then jtx.Focus()
            If KeyCode = 37 Then
                If sny0.SelectionStart = 0 Then cvy0.Focus()
            End If

        End If
    End Sub

    Private Sub Sny0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sny0.Leave
        If Combo_ste_syu.Text = "全断面" Then sny1.Text = sny0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "JTX"

    ''' <summary>
    ''' Joint fields set 継手 and fill their choices through Add_Text_Combo_mas rather than
    ''' Set_ListBox_Master. jtx uses position 0 and jty uses position 1.
    ''' </summary>
    Private Sub Jtx_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jtx.Enter
        Master_Potision = "継手"
        Ste_Combo_Pos = 0
        Add_Text_Combo_mas()
        jtx.SelectAll()
    End Sub

    ''' <summary>
    ''' Up returns to sny0, but Left at caret 0 goes to bzy0, so the two back keys lead to different
    ''' fields.
    ''' </summary>
    Private Sub Jtx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jtx.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then sny0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then jtl.Focus()
            If KeyCode = 37 Then
                If jtx.SelectionStart = 0 Then bzy0.Focus()
            End If

        End If
    End Sub

    Private Sub Jtx_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jtx.Leave

    End Sub
#End Region

#Region "JTY"
    Private Sub Jty_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jty.Enter
        Master_Potision = "継手"
        Ste_Combo_Pos = 1
        Add_Text_Combo_mas()
        jty.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, or Left at caret 0, goes to jtx. Down or Enter goes to jtl, the same target as from jtx.
    ''' </summary>
    Private Sub Jty_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jty.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = Keys.Up Then jtx.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then jtl.Focus()
            If KeyCode = 37 Then
                If jty.SelectionStart = 0 Then jtx.Focus()
            End If

        End If
    End Sub

    Private Sub Jty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jty.Leave

    End Sub
#End Region

#Region "JTL"
    Private Sub Jtl_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jtl.Enter
        jtl.SelectAll()
    End Sub

    ''' <summary>
    ''' From jtl, Down or Enter crosses into row 1 at ss1. Up, or Left at caret 0, goes to jtx.
    ''' </summary>
    Private Sub Jtl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jtl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = Keys.Up Then jtx.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then ss1.Focus()
            If KeyCode = 37 Then
                If jtl.SelectionStart = 0 Then jtx.Focus()
            End If

        End If
    End Sub


    Private Sub Jtl_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jtl.Leave

    End Sub
#End Region

#Region "SS1"
    Private Sub Ss1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss1.Enter
        ss1.SelectAll()

    End Sub

    ''' <summary>
    ''' ss1 steps back to ss0 and forward to bzx1, linking the two rows label to label.
    ''' </summary>
    Private Sub Ss1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ss1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then ss0.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then bzx1.Focus()
            If KeyCode = 37 Then
                If ss1.SelectionStart = 0 Then ss0.Focus()
            End If

        End If
    End Sub

    Private Sub Ss1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss1.Leave

    End Sub
#End Region

#Region "BZX1"

    ''' <summary>
    ''' Row-1 base material uses position 1 with the same kind and category as bzx0. All seeding
    ''' happens before the master list is refreshed and the text is selected.
    ''' </summary>
    Private Sub Bzx1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzx1.Enter

        Ste_Combo_Syu = "母材X"
        Ste_Combo_Pos = 1

        ' Trim makes a whitespace-only value count as blank. For example, "  " trims to length 0,
        ' so bzx1 takes bzx0's text.
        If Len(Trim(bzx1.Text)) <= 0 Then bzx1.Text = bzx0.Text     '最初のｸﾘｯｸの場合
        ' Under 全断面 this second copy runs even when bzx1 was not blank, so in that mode row-1 base
        ' material always matches row 0 on entry.
        If Combo_ste_syu.Text = "全断面" Then bzx1.Text = bzx0.Text

        Master_Potision = "鋼材"
        Set_ListBox_Master()
        bzx1.SelectAll()
    End Sub

    Private Sub Bzx1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bzx1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then ss1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zfx1.Focus()
            If KeyCode = 37 Then
                If bzx1.SelectionStart = 0 Then ss1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Leaving row-1 base material redraws the picture but makes no List_no_Up call and no 全断面
    ''' copy, because the copy already happened on Enter.
    ''' </summary>
    Private Sub Bzx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzx1.Leave

        Draw_Pict1_Col_Ele()
    End Sub

#End Region

#Region "FANX1"
    ''' <summary>
    ''' Position 2 marks the X flange of row 1. A blank zfx1 is seeded from zfx0, but unlike bzx1
    ''' there is no 全断面 copy on entry, so a non-blank value stays.
    ''' </summary>
    Private Sub Zfx1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfx1.Enter

        Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
        Ste_Combo_Pos = 2

        If Len(Trim(zfx1.Text)) <= 0 Then zfx1.Text = zfx0.Text     '最初のｸﾘｯｸの場合

        Set_ListBox_Master()
        zfx1.SelectAll()

    End Sub

    Private Sub Zfx1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zfx1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzx1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zwx1.Focus()
            If KeyCode = 37 Then
                If zfx1.SelectionStart = 0 Then bzx1.Focus()
            End If

        End If

    End Sub

    Private Sub Zfx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfx1.Leave

    End Sub
#End Region

#Region "FACX1"
    ''' <summary>
    ''' Same seeding as zfx1: position 2, and zwx0 fills zwx1 only when zwx1 trims to empty.
    ''' </summary>
    Private Sub Zwx1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwx1.Enter
        Master_Potision = "鋼種ｳｴｯﾌﾞ"
        Ste_Combo_Pos = 2

        If Len(Trim(zwx1.Text)) <= 0 Then zwx1.Text = zwx0.Text     '最初のｸﾘｯｸの場合
        Set_ListBox_Master()
        zwx1.SelectAll()

    End Sub

    ''' <summary>
    ''' Down or Enter moves from the row-1 X group to bzy1.
    ''' </summary>
    Private Sub Zwx1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zwx1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then zfx1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then bzy1.Focus()
            If KeyCode = 37 Then
                If zwx1.SelectionStart = 0 Then zfx1.Focus()
            End If

        End If
    End Sub

    Private Sub Zwx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwx1.Leave

    End Sub
#End Region

#Region "BZY1"
    ''' <summary>
    ''' Mirrors Bzx1_Enter for the Y axis: kind 母材Y, position 1, seeding when blank and a forced
    ''' copy under 全断面.
    ''' </summary>
    Private Sub Bzy1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzy1.Enter
        Ste_Combo_Syu = "母材Y"
        Ste_Combo_Pos = 1

        If Len(Trim(bzy1.Text)) <= 0 Then bzy1.Text = bzy0.Text     '最初のｸﾘｯｸの場合
        If Combo_ste_syu.Text = "全断面" Then bzy1.Text = bzy0.Text

        Master_Potision = "鋼材"
        Set_ListBox_Master()
        bzy1.SelectAll()

    End Sub

    Private Sub Bzy1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bzy1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzx1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zfy1.Focus()
            If KeyCode = 37 Then
                If bzy1.SelectionStart = 0 Then bzx1.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Redraws only. The Y-axis copy under 全断面 was already done on Enter.
    ''' </summary>
    Private Sub Bzy1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bzy1.Leave
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "FANY1"
    ''' <summary>
    ''' Position 3 marks the Y flange of row 1. zfy0 seeds it only when it is blank.
    ''' </summary>
    Private Sub Zfy1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfy1.Enter
        Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
        Ste_Combo_Pos = 3

        If Len(Trim(zfy1.Text)) <= 0 Then zfy1.Text = zfy0.Text     '最初のｸﾘｯｸの場合

        Set_ListBox_Master()
        zfy1.SelectAll()

    End Sub

    Private Sub Zfy1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zfy1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzy1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then zwy1.Focus()
            If KeyCode = 37 Then
                If zfy1.SelectionStart = 0 Then bzy1.Focus()
            End If

        End If
    End Sub

    Private Sub Zfy1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zfy1.Leave

    End Sub
#End Region

#Region "FACY1"
    ''' <summary>
    ''' Position 3 marks the Y web of row 1, which is seeded from zwy0 only when blank.
    ''' </summary>
    Private Sub Zwy1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwy1.Enter
        Master_Potision = "鋼種ｳｴｯﾌﾞ"
        Ste_Combo_Pos = 3

        If Len(Trim(zwy1.Text)) <= 0 Then zwy1.Text = zwy0.Text     '最初のｸﾘｯｸの場合

        Set_ListBox_Master()
        zwy1.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter from the last row-1 section field goes on to cvx1, so in row 1 the cover group
    ''' follows directly instead of jumping to the joint fields as row 0 does.
    ''' </summary>
    Private Sub Zwy1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zwy1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then zfy1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cvx1.Focus()
            If KeyCode = 37 Then
                If zwy1.SelectionStart = 0 Then zfy1.Focus()
            End If

        End If
    End Sub

    Private Sub Zwy1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zwy1.Leave

    End Sub
#End Region

#Region "COVX1"
    Private Sub Cvx1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvx1.Enter
        cvx1.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, or Left at caret 0, returns to bzy1, just as cvx0 links back to bzy0.
    ''' </summary>
    Private Sub Cvx1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cvx1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then bzy1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then snx1.Focus()
            If KeyCode = 37 Then
                If cvx1.SelectionStart = 0 Then bzy1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Under 全断面 this overwrites whatever was typed into cvx1 with cvx0's text as focus leaves, so
    ''' row-1 cover edits survive only in 柱頭･柱脚 mode. The picture is redrawn afterwards.
    ''' </summary>
    Private Sub Cvx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvx1.Leave
        If Combo_ste_syu.Text = "全断面" Then cvx1.Text = cvx0.Text
        Draw_Pict1_Col_Ele()

    End Sub
#End Region

#Region "SNX1"
    Private Sub Snx1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles snx1.Enter
        snx1.SelectAll()
    End Sub

    Private Sub Snx1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles snx1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvx1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then cvy1.Focus()
            If KeyCode = 37 Then
                If snx1.SelectionStart = 0 Then cvx1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same rule as cvx1: in 全断面 mode snx1 is reset from snx0 on leave, before the redraw.
    ''' </summary>
    Private Sub Snx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles snx1.Leave
        If Combo_ste_syu.Text = "全断面" Then snx1.Text = snx0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "CVY1"
    Private Sub Cvy1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvy1.Enter
        cvy1.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, or Left at caret 0, returns to cvx1 rather than snx1, as cvy0 does in row 0.
    ''' </summary>
    Private Sub Cvy1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cvy1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvx1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then sny1.Focus()
            If KeyCode = 37 Then
                If cvy1.SelectionStart = 0 Then cvx1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' In 全断面 mode cvy1 is reset from cvy0 before the redraw.
    ''' </summary>
    Private Sub Cvy1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvy1.Leave
        If Combo_ste_syu.Text = "全断面" Then cvy1.Text = cvy0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "SNY1"
    Private Sub Sny1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sny1.Enter
        sny1.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter leaves the steel fields for the base-plate name Bpl_nam. Up, or Left at caret
    ''' 0, goes back to cvy1.
    ''' </summary>
    Private Sub Sny1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sny1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then cvy1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then Bpl_nam.Focus()
            If KeyCode = 37 Then
                If sny1.SelectionStart = 0 Then cvy1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' In 全断面 mode sny1 is reset from sny0 before the redraw.
    ''' </summary>
    Private Sub Sny1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sny1.Leave
        If Combo_ste_syu.Text = "全断面" Then sny1.Text = sny0.Text
        Draw_Pict1_Col_Ele()
    End Sub
#End Region

#Region "BPL_NAM"
    ''' <summary>
    ''' Sets S柱脚 as the master category without touching Ste_Combo_Pos or Ste_Combo_Syu, so the
    ''' values left by the previously entered field are still set when Set_ListBox_Master runs.
    ''' </summary>
    Private Sub Bpl_nam_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bpl_nam.Enter
        Master_Potision = "S柱脚"
        Set_ListBox_Master()   '柱脚
        Bpl_nam.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter continues to Bpl_lvl. Up, or Left at caret 0, goes back to sny1.
    ''' </summary>
    Private Sub Bpl_nam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Bpl_nam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = 35 Then
            Me.Close()
            ' Home
        ElseIf KeyCode = 36 Then
            bfu.Focus()

        Else
            If KeyCode = 38 Then sny1.Focus()
            If KeyCode = 40 Or KeyCode = 13 Then Bpl_lvl.Focus()
            If KeyCode = 37 Then
                If Bpl_nam.SelectionStart = 0 Then sny1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Leaving the base-plate name calls Put_data(0), the same call made when leaving
    ''' Combo_ste_syu.
    ''' </summary>
    Private Sub Bpl_nam_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bpl_nam.Leave
        Put_data(0)
    End Sub
#End Region

#Region "BPL_LVL"
    ''' <summary>
    ''' Only selects its text on entry. Bpl_lvl is the last stop of the Down and Enter chain that
    ''' starts from Combo_ste_syu.
    ''' </summary>
    Private Sub Bpl_lvl_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bpl_lvl.Enter
        Bpl_lvl.SelectAll()
    End Sub
#End Region

End Class
