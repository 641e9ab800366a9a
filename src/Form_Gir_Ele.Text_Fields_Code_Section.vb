' Handles the keyboard and mouse events of the member-definition form's list and entry fields. The
' list's context menu copies, pastes and deletes members, the key box bfu is split into the part
' before its first letter and the rest, and each field's KeyDown moves focus along a fixed chain.
' Members are loaded through Gir_Ele_Get followed by Set_Ele_Text, and list rows are rewritten by
' List_no_Up with the key and the bb0, dd0 and bz0 values. Put_data(0) is called with the member
' on screen before another one is loaded. Copy and paste share the key held in List_no_Copy_fu,
' and the layout combo decides which position fields are kept, relabelled or blanked before the
' picture is redrawn.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

#Region "　リストボックス　"

    ''' <summary>
    ''' KeyDown runs before the ListBox applies its own arrow-key handling, so SelectedIndex still
    ''' points at the current row and the neighbour is read at index minus or plus one. The key is
    ''' the first 10 characters of the row, trimmed: a row starting with "G1" and eight spaces
    ''' yields "G1". On the first row Up, and on the last row Down, loads nothing, though
    ''' Put_data(0) has already run by then.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown

        Dim Cd As Short = eventArgs.KeyCode

        ' As in Click, the member on screen is saved before the neighbour is loaded.
        If (Cd = System.Windows.Forms.Keys.Up Or Cd = System.Windows.Forms.Keys.Down) And Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)
        Dim flg1 As Boolean
        If Cd = System.Windows.Forms.Keys.Up Then
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(CStr(List_no.Items(List_no.SelectedIndex - 1)), 10))
                ' The key is written to bfu before loading so that Gir_Ele_Get and later handlers
                ' see the neighbour's key; sou and fug are passed as they stand and are not
                ' re-split here.
                Gir_Ele_Get(bfu.Text, sou.Text, fug.Text, flg1)
                Set_Ele_Text()
            End If
        End If

        Dim flg2 As Boolean
        If Cd = System.Windows.Forms.Keys.Down Then
            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(CStr(List_no.Items(List_no.SelectedIndex + 1)), 10))
                Gir_Ele_Get(bfu.Text, sou.Text, fug.Text, flg2)
                Set_Ele_Text()
            End If
        End If

    End Sub


    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons flags lie above bit 20, so integer division by &H100000 maps Left
        ' (&H100000) to 1 and Right (&H200000) to 2, and only the right button opens
        ' ContextMenuStrip3. MousePosition is in screen coordinates, which is what Show(Point)
        ' takes.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim p As Point = MousePosition
            ContextMenuStrip3.Show(p)
        End If
    End Sub

    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' Only the key part of the row, at most 10 characters and trimmed, is stored in
        ' List_no_Copy_fu; nothing is loaded or changed until paste reads that field. With no row
        ' selected the earlier copy source is kept.
        If Len(Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = Trim(Mid(List_no.Items(List_no.SelectedIndex), 1, 10))
        Else
            List_no_Copy_fu = Trim(CStr(List_no.Items(List_no.SelectedIndex)))
        End If
    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim msg, ttl As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult

        Dim flg As Boolean

        ttl = "部材定義"
        ' An empty or blank copy source only shows a notice. On Yes the copied member is loaded
        ' into the fields, and List_no_Up is then given bfu.Text rather than the copied key, so
        ' the row written belongs to the key on screen. Cancel, like No, leaves everything
        ' unchanged.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            msg = "コピー元が指定されていません。"
            ans = MessageBox.Show(msg, ttl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            msg = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
            ans = MessageBox.Show(msg, ttl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Gir_Ele_Get(List_no_Copy_fu, sou.Text, fug.Text, flg)
                Set_Ele_Text()
                List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")
                Set_Ele_Text()
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

    End Sub


    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim msg, ttl As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult
        ' The key is taken as in copy, the first 10 characters trimmed; with no selection it is
        ' empty and the notice branch runs, so RemoveAt is never reached with index -1.
        Dim List_del As String = If(List_no.SelectedIndex < 0, "", Trim(Microsoft.VisualBasic.Left(CStr(List_no.Items(List_no.SelectedIndex)), 10)))

        ttl = "部材定義"
        If Len(Trim(List_del)) <= 0 Then
            msg = "削除符号が指定されていません。"
            ans = MessageBox.Show(msg, ttl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            msg = "< " & List_del & " >を削除します。よろしいですか？"
            ans = MessageBox.Show(msg, ttl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ' Each member has its own temporary file in Data_Dir\Temp, keyed by Set_Ident_Code. Dir
                ' returns an empty string when the file is absent, and Kill is skipped then
                ' because it raises an error on a missing file.
                Dim path As String = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(List_del) & ".tmp"
                If Len(Dir(path)) > 0 Then Kill(path)
                ' The row is removed only after its temporary file, and Clr_Text(1) follows;
                ' Cancel and No both leave the list and the file untouched.
                List_no.Items.RemoveAt(List_no.SelectedIndex)
                Clr_Text(1)
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

    End Sub
#End Region

#Region "　部材符号確定　"
    ''' <summary>
    ''' Thin wrapper that shows an OK-only MsgBox, passing text and title straight through.
    ''' </summary>
    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' Put_data(0) runs on entry with the member currently on screen, before a new key can be typed
    ''' and loaded by Bfu_Leave. With an empty key nothing is passed on. SelectAll lets typing
    ''' replace the whole key.
    ''' </summary>
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Put_data(0)
        End If
        bfu.SelectAll()
    End Sub

    ''' <summary>
    ''' Keyboard pattern shared by the handlers below: End closes the form, Home returns to bfu,
    ''' Enter or Down moves forward, Up moves back (from bb0 it jumps to bfu), and Left moves back
    ''' only when the caret is at position 0, so Left inside text still moves the caret. The forward
    ''' order is bfu, Copy_fu, sou, fug, Combo_G_b, Combo_Koz, Combo_Kis, a tab-dependent field,
    ''' then Combo_rc_syu, ps0, ps1, ps2, bb0, dd0, bb1, dd1, bb2, dd2.
    ''' </summary>
    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown

        Dim Cd As Short = eventArgs.KeyCode

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        Else
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                Copy_fu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty key does nothing. A key longer than 10 characters only raises a message and nothing
    ''' is loaded, since list rows are read back by their first 10 characters. Otherwise the key
    ''' goes to Gir_Ele_Get together with sou and fug as they stand, and its list row is rewritten.
    ''' </summary>
    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave

        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub

        Dim flg As Boolean
        If Len(Trim(bfu.Text)) > 10 Then
            Msg_Box("半角10文字を超えています", "区分入力")
        Else
            Gir_Ele_Get(bfu.Text, sou.Text, fug.Text, flg)

            Set_Ele_Text()
            List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")
        End If

    End Sub

    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub

    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown

        Dim Cd As Short = eventArgs.KeyCode

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                bfu.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                sou.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If Copy_fu.SelectionStart = 0 Then
                    bfu.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Typing a key here loads that member's data into the fields while bfu keeps the current key,
    ''' and List_no_Up is then called with bfu.Text. An empty Copy_fu skips all of this.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        Dim flg As Boolean
        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub

        Gir_Ele_Get(Copy_fu.Text, sou.Text, fug.Text, flg)
        Set_Ele_Text()
        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")
    End Sub

    ''' <summary>
    ''' Splits bfu at its first letter, half-width or full-width, into the part before it (Gir_Sou,
    ''' shown in sou) and the rest from that letter on (Gir_Fug, shown in fug). For "12G3" the scan
    ''' reaches G at i = 3, giving "12" and "G3". A key with no letter leaves sou, fug and both
    ''' shared fields unchanged. Fug_Enter repeats the same split, so entering either box refreshes
    ''' both from bfu.
    ''' </summary>
    Private Sub Sou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sou.Enter
        Dim k As String
        Dim mji As Short
        For i As Short = 1 To Len(bfu.Text)
            mji = i
            k = Mid(bfu.Text, i, 1)
            If k Like "*[a-z,A-Z,ａ-ｚ,Ａ-Ｚ]*" Then
                If i > 1 Then
                    Gir_Sou = Mid(bfu.Text, 1, mji - 1)
                Else
                    ' With a leading letter, as in "G1", this path stores an empty string as the prefix.
                    ' Fug_Enter stores an empty string for the same case.
                    Gir_Sou = ""
                End If

                Gir_Fug = Mid(bfu.Text, mji)
                sou.Text = Gir_Sou
                fug.Text = Gir_Fug
                Exit For
            End If
        Next
        sou.SelectAll()
    End Sub

    Private Sub Sou_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sou.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                Copy_fu.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                fug.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If sou.SelectionStart = 0 Then
                    Copy_fu.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Sou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sou.Leave

    End Sub

    Private Sub Fug_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fug.Enter
        Dim k As String
        Dim mji As Short
        For i As Short = 1 To Len(bfu.Text)
            mji = i
            k = Mid(bfu.Text, i, 1)
            If k Like "*[a-z,A-Z,ａ-ｚ,Ａ-Ｚ]*" Then
                If i > 1 Then
                    Gir_Sou = Mid(bfu.Text, 1, mji - 1)
                Else
                    Gir_Sou = ""
                End If

                Gir_Fug = Mid(bfu.Text, mji)
                sou.Text = Gir_Sou
                fug.Text = Gir_Fug
                Exit For
            End If
        Next
        fug.SelectAll()
    End Sub

    Private Sub Fug_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fug.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                sou.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                Combo_G_b.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If fug.SelectionStart = 0 Then
                    sou.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Fug_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fug.Leave

    End Sub
#End Region


#Region "　グレード区分　"

    ''' <summary>
    ''' In the combo handlers only Enter advances; Up and Down are not intercepted and reach the
    ''' ComboBox itself, while Home, End and Left at caret 0 act as in the text boxes.
    ''' </summary>
    Private Sub Combo_G_b_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_G_b.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Enter Then
                Combo_Koz.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If Combo_G_b.SelectionStart = 0 Then
                    fug.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_G_b_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_G_b.Leave

    End Sub

#End Region

#Region "　コンクリート種類区分　"

    Private Sub Combo_koz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Koz.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Enter Then
                Combo_Kis.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If Combo_Koz.SelectionStart = 0 Then
                    Combo_G_b.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_koz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Koz.Leave

    End Sub

#End Region

#Region "　鉄筋種類区分　"

    Private Sub Combo_kis_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Kis.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Enter Then
                ' The next field depends on the selected tab: index 0 goes to Combo_rc_syu, 1 to
                ' stc and 2 to Combo_Ste_syu. With any other tab index Enter leaves focus where it
                ' is.
                If TabControl1.SelectedIndex = 0 Then
                    Combo_rc_syu.Focus()
                ElseIf TabControl1.SelectedIndex = 2 Then
                    Combo_Ste_syu.Focus()
                ElseIf TabControl1.SelectedIndex = 1 Then
                    stc.Focus()
                End If

            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If Combo_Kis.SelectionStart = 0 Then
                    Combo_Koz.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Combo_kis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Kis.Leave

    End Sub

#End Region


#Region "　鉄筋コンクリート種類区分　"

    Private Sub Combo_rc_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_rc_syu.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else

            If Cd = System.Windows.Forms.Keys.Enter Then
                ps0.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If Combo_rc_syu.SelectionStart = 0 Then
                    Combo_Kis.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs every time the combo loses focus, whether or not its text changed. The chosen text sets
    ''' the labels ps0 to ps2 and, for layouts with fewer positions, blanks fields that no longer
    ''' apply so that their old values are not kept or drawn. Text matching no case changes nothing
    ''' but still redraws.
    ''' </summary>
    Private Sub Combo_rc_syu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_rc_syu.Leave

        Select Case Combo_rc_syu.Text

            ' A single position: only ps0 keeps a label, and every other per-position field listed
            ' here is blanked, including the _i_, _c_ and _j_ variants and both hnc fields; bb0
            ' and dd0 survive.
            Case "全断面"
                ps0.Text = "全断面"
                ps1.Text = ""
                ps2.Text = ""

                bb1.Text = ""
                bb2.Text = ""
                dd1.Text = ""
                dd2.Text = ""

                hnc_l.Text = ""
                hnc_r.Text = ""

                up_n1.Text = ""
                up_n2.Text = ""
                dn_n1.Text = ""
                dn_n2.Text = ""

                yol_i_up.Text = ""
                yol_i_dn.Text = ""
                yol_c_up.Text = ""
                yol_c_dn.Text = ""
                yol_j_up.Text = ""
                yol_j_dn.Text = ""

                stp_n1.Text = ""
                stp_n2.Text = ""
                stp_k1.Text = ""
                stp_k2.Text = ""
                stp_p1.Text = ""
                stp_p2.Text = ""

                har_n1.Text = ""
                har_n2.Text = ""
                hab_n1.Text = ""
                hab_n2.Text = ""

                Combo_stp_z1.Text = ""
                Combo_stp_z2.Text = ""

                bar_tei_i_up.Text = ""
                bar_tei_j_up.Text = ""
                bar_tei_i_dn.Text = ""
                bar_tei_j_dn.Text = ""

                bar_cut_i_up.Text = ""
                bar_cut_j_up.Text = ""
                bar_cut_i_dn.Text = ""
                bar_cut_j_dn.Text = ""

            ' Two positions: ps2 is emptied together with the fields ending in 2, the _j_ fields
            ' and hnc_r, while the first two slots keep their values. The 基端･先端 case below applies
            ' the same blanking.
            Case "両端･中央"
                ps0.Text = "両端"
                ps1.Text = "中央"
                ps2.Text = ""

                bb2.Text = ""
                dd2.Text = ""

                hnc_r.Text = ""

                up_n2.Text = ""
                dn_n2.Text = ""

                yol_j_up.Text = ""
                yol_j_dn.Text = ""

                stp_n2.Text = ""
                stp_k2.Text = ""
                stp_p2.Text = ""

                Combo_stp_z2.Text = ""

                har_n2.Text = ""
                hab_n2.Text = ""

                Combo_stp_z2.Text = ""

                bar_tei_j_up.Text = ""
                bar_tei_j_dn.Text = ""

                bar_cut_j_up.Text = ""
                bar_cut_j_dn.Text = ""

            ' Three-position layouts only relabel and clear no values, so switching between them
            ' keeps what was typed.
            Case "左端･中央･右端"
                ps0.Text = "左端"
                ps1.Text = "中央"
                ps2.Text = "右端"

            Case "ｉ端･中央･ｊ端"
                ps0.Text = "ｉ端"
                ps1.Text = "中央"
                ps2.Text = "ｊ端"

            Case "外端･中央･内端"
                ps0.Text = "外端"
                ps1.Text = "中央"
                ps2.Text = "内端"

            Case "基端･先端"
                ps0.Text = "基端"
                ps1.Text = "先端"
                ps2.Text = ""

                bb2.Text = ""
                dd2.Text = ""

                hnc_r.Text = ""

                up_n2.Text = ""
                dn_n2.Text = ""

                yol_j_up.Text = ""
                yol_j_dn.Text = ""

                stp_n2.Text = ""
                stp_k2.Text = ""
                stp_p2.Text = ""

                Combo_stp_z2.Text = ""

                har_n2.Text = ""
                hab_n2.Text = ""

                Combo_stp_z2.Text = ""


                bar_tei_j_up.Text = ""
                bar_tei_j_dn.Text = ""

                bar_cut_j_up.Text = ""
                bar_cut_j_dn.Text = ""

            ' A default goes only into an empty label box, so labels typed earlier survive the
            ' next Leave. For example ps0 = "A端" with ps1 and ps2 empty ends as "A端", "中央", "×端".
            Case "○端･中央･×端"
                If Len(Trim(ps0.Text)) <= 0 Then ps0.Text = "○端"
                If Len(Trim(ps1.Text)) <= 0 Then ps1.Text = "中央"
                If Len(Trim(ps2.Text)) <= 0 Then ps2.Text = "×端"
        End Select

        ' The redraw runs after every case, so the picture follows the new labels and blanked
        ' fields.
        Draw_Pict1_Gir_Ele()
    End Sub
#End Region

#Region "　１番め"
    Private Sub Ps0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps0.Enter
        ps0.SelectAll()
    End Sub

    Private Sub Ps0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ps0.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                Combo_rc_syu.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                ps1.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If ps0.SelectionStart = 0 Then
                    Combo_rc_syu.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Ps0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps0.Leave

    End Sub
#End Region


#Region "　２番め"
    Private Sub Ps1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps1.Enter
        ps1.SelectAll()
    End Sub

    Private Sub Ps1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ps1.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                ps0.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                ps2.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If ps1.SelectionStart = 0 Then
                    ps0.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Ps1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps1.Leave

    End Sub
#End Region

#Region "　３番め"
    Private Sub Ps2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps2.Enter
        ps2.SelectAll()
    End Sub

    Private Sub Ps2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ps2.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()

        ElseIf Cd = System.Windows.Forms.Keys.Home Then

            bfu.Focus()

        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                ps1.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                bb0.Focus()
            End If

            If Cd = System.Windows.Forms.Keys.Left Then
                If ps2.SelectionStart = 0 Then
                    ps1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Ps2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps2.Leave

    End Sub
#End Region

#Region "　幅の入力　"
    '======================= 1番め
    Private Sub Bb0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.Enter
        bb0.SelectAll()
    End Sub

    Private Sub Bb0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bb0.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf Cd = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                bfu.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                dd0.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Left Then
                If bb0.SelectionStart = 0 Then
                    bfu.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving bb0 redraws and rewrites the list row, because List_no_Up takes the first-slot
    ''' values bb0, dd0 and bz0; leaving the later slots only redraws.
    ''' </summary>
    Private Sub Bb0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.Leave

        Draw_Pict1_Gir_Ele()

        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")

    End Sub

    Private Sub Bb0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.TextChanged

    End Sub

    '======================= 1番め

    '======================= 1番め
    Private Sub Dd0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.Enter
        dd0.SelectAll()
    End Sub

    Private Sub Dd0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dd0.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf Cd = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                bb0.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                bb1.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Left Then
                If dd0.SelectionStart = 0 Then
                    bb0.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with bb0, a change to dd0 is pushed into the list row through List_no_Up after the
    ''' redraw.
    ''' </summary>
    Private Sub Dd0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.Leave

        Draw_Pict1_Gir_Ele()

        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")

    End Sub

    Private Sub Dd0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.TextChanged

    End Sub

    '=======================

    '======================= 2番め
    Private Sub Bb1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.Enter

        ' For layouts with more than one position an empty bb1 is pre-filled from bb0 on entry, so
        ' an equal value needs only Enter. Under 全断面 bb1 stays empty, matching the blanking done
        ' in Combo_rc_syu_Leave.
        If Trim(Combo_rc_syu.Text) <> "全断面" Then
            If Len(Trim(bb1.Text)) <= 0 Then
                bb1.Text = bb0.Text
            End If
        End If
        bb1.SelectAll()
    End Sub

    Private Sub Bb1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bb1.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf Cd = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                dd0.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                dd1.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Left Then
                If bb1.SelectionStart = 0 Then
                    dd0.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A value starting with "*" is shorthand for the first slot: "*" or "*123" replaces bb1 with
    ''' bb0 and also dd1 with dd0, whatever follows the asterisk. Any other text is kept as typed.
    ''' </summary>
    Private Sub Bb1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.Leave

        If Len(Trim(bb1.Text)) > 0 Then
            If Mid(bb1.Text, 1, 1) = "*" Then
                bb1.Text = bb0.Text
                dd1.Text = dd0.Text
            End If
        End If

        Draw_Pict1_Gir_Ele()
    End Sub

    Private Sub Bb1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.TextChanged

    End Sub

    '=======================

    '======================= 2番め
    Private Sub Dd1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.Enter
        If Trim(Combo_rc_syu.Text) <> "全断面" Then
            If Len(Trim(dd1.Text)) <= 0 Then
                dd1.Text = dd0.Text
            End If
        End If
        dd1.SelectAll()
    End Sub

    Private Sub Dd1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dd1.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf Cd = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                bb1.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                bb2.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Left Then
                If dd1.SelectionStart = 0 Then
                    bb1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Dd1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.Leave

        If Len(Trim(dd1.Text)) > 0 Then
            ' Here a leading "*" copies only dd0 into dd1 and leaves bb1 alone.
            If Mid(dd1.Text, 1, 1) = "*" Then
                dd1.Text = dd0.Text
            End If
        End If

        Draw_Pict1_Gir_Ele()

    End Sub

    Private Sub Dd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.TextChanged

    End Sub
    '=======================

    '======================= 3番め
    Private Sub Bb2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb2.Enter
        ' Pre-filling applies to every layout text other than 全断面, 両端･中央 and 基端･先端, whose third
        ' slot is blanked by Combo_rc_syu_Leave; an empty bb2 then takes bb0, as bb1 does.
        If Trim(Combo_rc_syu.Text) <> "全断面" And Trim(Combo_rc_syu.Text) <> "両端･中央" And Trim(Combo_rc_syu.Text) <> "基端･先端" Then
            If Len(Trim(bb2.Text)) <= 0 Then
                bb2.Text = bb0.Text
            End If
        End If
        bb2.SelectAll()
    End Sub

    Private Sub Bb2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bb2.KeyDown

        Dim Cd As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Cd = System.Windows.Forms.Keys.End Then
            Me.Close()
        ElseIf Cd = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
        Else
            If Cd = System.Windows.Forms.Keys.Up Then
                dd1.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Down Or Cd = System.Windows.Forms.Keys.Enter Then
                dd2.Focus()
            End If
            If Cd = System.Windows.Forms.Keys.Left Then
                If bb2.SelectionStart = 0 Then
                    dd1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Bb2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb2.Leave

        If Len(Trim(bb2.Text)) > 0 Then
            ' As in Bb1_Leave, a leading "*" copies both bb0 and dd0, here into bb2 and dd2.
            If Mid(bb2.Text, 1, 1) = "*" Then
                bb2.Text = bb0.Text
                dd2.Text = dd0.Text
            End If
        End If

        Draw_Pict1_Gir_Ele()

    End Sub

    Private Sub Bb2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb2.TextChanged

    End Sub
    '=======================

    '======================= 3番め
    Private Sub Dd2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd2.Enter
        ' Same three-position rule as Bb2_Enter, filling an empty dd2 from dd0.
        If Trim(Combo_rc_syu.Text) <> "全断面" And Trim(Combo_rc_syu.Text) <> "両端･中央" And Trim(Combo_rc_syu.Text) <> "基端･先端" Then
            If Len(Trim(dd2.Text)) <= 0 Then
                dd2.Text = dd0.Text
            End If
        End If
        dd2.SelectAll()
    End Sub

#End Region

End Class
