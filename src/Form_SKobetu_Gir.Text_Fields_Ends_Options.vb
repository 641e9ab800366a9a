' Handles focus, keys and input cleanup for a row of beam-end text boxes and two combo boxes on
' Form_SKobetu_Gir. The fields cover end joint symbols, lengths, left and right support members
' with offset and rotation, joint counts, weld codes, and rust-prevention and fireproofing
' settings. Most text boxes have three linked handlers. Enter puts four spaces in a blank box,
' selects all, calls Set_Color with a group key and sets the Label_Gir hint; fields with a pick
' list first store a key in the shared master_nam and then call Set_List_master. KeyDown closes
' the form on End and moves focus along a fixed chain of neighbours, and Leave normalizes the text
' and then calls Put_Data.
Option Strict Off
Option Explicit On
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form
#Region "EVENT"
    ''' <summary>
    ''' Enter handler for the i-end joint symbol. It prepares the box for typing, groups it under
    ''' the "梁左" colour key, shows the i-end hint and loads the "仕口ｉ端" pick list.
    ''' </summary>
    Private Sub SigL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sigL.Enter
        ' A blank or whitespace-only box gets four spaces. SelectAll then selects them, so the
        ' first key typed replaces the placeholder, and the Leave handler trims it back to empty.
        If Len(Trim(sigL.Text)) <= 0 Then
            sigL.Text = "    "
        End If
        sigL.SelectAll()
        Call Set_Color("梁左")
        Label_Gir.Text = "★当該梁のｉ端の仕口符号"
        ' master_nam must be assigned before Set_List_master runs, because that call comes right
        ' after the key is stored and the key is the only thing that changes between fields.
        ' Swapping the two lines would load the list for the previously focused field.
        master_nam = "仕口ｉ端"
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' Every KeyDown handler in this file follows one pattern. End closes the form, Up and
    ''' Down/Enter jump to fixed neighbours, and Right and Left leave only when the caret is already
    ''' at the end or the start of the text. Here Up and Left lead back to jntL, and Down, Enter and
    ''' Right lead on to sigR.
    ''' </summary>
    Private Sub SigL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sigL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer-divides KeyData by &H10000 to get the modifier bits as a small number. For
        ' example, Shift+A is &H10041, which gives 1, and Ctrl adds 2 and Alt adds 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Exit Sub right after Close keeps the focus moves below from running on a form that is
        ' closing.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' 38 is Keys.Up, 40 is Keys.Down, 13 is Keys.Enter, 39 is Keys.Right and 37 is Keys.Left.
        If KeyCode = 38 Then
            jntL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            sigR.Focus()
        End If
        If KeyCode = 39 Then
            ' SelectionStart is read before the key moves the caret. With the four-space
            ' placeholder fully selected, SelectionStart is 0 and Len is 4, so the first Right
            ' press moves only the caret and a later press at position 4 jumps to sigR.
            If sigL.SelectionStart = Len(sigL.Text) Then
                sigR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            ' Left leaves only from position 0. A freshly entered box has its whole text selected
            ' from 0, so one Left press returns to jntL at once.
            If sigL.SelectionStart = 0 Then
                jntL.Focus()
            End If
        End If
    End Sub
    Private Sub SigL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sigL.Leave
        If Len(Trim(sigL.Text)) <= 0 Then
        End If
        ' Trimming turns an untouched placeholder "    " into "" and strips padding from real
        ' input, such as " A1 " becoming "A1", before Put_Data runs.
        sigL.Text = Trim(sigL.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Mirror of the sigL handler for the j end. It uses the "梁右" colour key and the "仕口ｊ端" pick
    ''' list.
    ''' </summary>
    Private Sub SigR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sigR.Enter
        If Len(Trim(sigR.Text)) <= 0 Then
            sigR.Text = "    "
        End If
        sigR.SelectAll()
        Call Set_Color("梁右")
        Label_Gir.Text = "★当該梁のｊ端の仕口符号"
        master_nam = "仕口ｊ端"
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' Up and Left return to sigL. Down, Enter and Right skip the combo and length fields and go
    ''' straight to cfuL.
    ''' </summary>
    Private Sub SigR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sigR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            sigL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            cfuL.Focus()
        End If
        If KeyCode = 39 Then
            If sigR.SelectionStart = Len(sigR.Text) Then
                cfuL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If sigR.SelectionStart = 0 Then
                sigL.Focus()
            End If
        End If
    End Sub
    Private Sub SigR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sigR.Leave
        If Len(Trim(sigR.Text)) <= 0 Then
        End If
        ' Same trim-then-store sequence as sigL, so a placeholder left untouched is stored as
        ' empty.
        sigR.Text = Trim(sigR.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' The combo boxes get no placeholder and no pick list. Entering one only changes the hint and
    ''' the colour group, which it shares with the matching sigL or sigR box.
    ''' </summary>
    Private Sub Combo_sigL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_sigL.Enter
        Label_Gir.Text = "★直交部材裏のｽﾁﾌﾅ"
        Call Set_Color("梁左")
    End Sub
    Private Sub Combo_sigL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_sigL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Setting Handled for Left and Right stops the combo from handling the arrow itself, so
        ' these keys always move focus without the caret checks the text boxes use.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True
        End If
        ' Enter and Right both move on to Combo_sigR, and Left goes back to sigL.
        If KeyCode = 13 Then
            Combo_sigR.Focus()
        End If
        If KeyCode = 39 Then
            Combo_sigR.Focus()
        End If
        If KeyCode = 37 Then
            sigL.Focus()
        End If
    End Sub
    Private Sub Combo_sigL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_sigL.Leave
        Call Put_Data()
    End Sub
    Private Sub Combo_sigR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_sigR.Enter
        Label_Gir.Text = "★直交部材裏のｽﾁﾌﾅ"
        Call Set_Color("梁右")
    End Sub
    ''' <summary>
    ''' Unlike the other handlers, Enter and Right lead to different fields here: Enter goes to
    ''' Center_l, Right goes to cfuL, and Left returns to Combo_sigL.
    ''' </summary>
    Private Sub Combo_sigR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_sigR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = 13 Then
            Center_l.Focus()
        End If
        If KeyCode = 39 Then
            cfuL.Focus()
        End If
        If KeyCode = 37 Then
            Combo_sigL.Focus()
        End If
    End Sub
    Private Sub Combo_sigR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_sigR.Leave
        ' Leave stores the combo's current value without any trimming or case change.
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Edge_il, Center_l and Edge_jl all show the same hint text but use different Set_Color keys,
    ''' "i端継手長", "内法" and "j端継手長". None of them loads a pick list.
    ''' </summary>
    Private Sub Edge_il_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Edge_il.Enter
        If Len(Trim(Edge_il.Text)) <= 0 Then
            Edge_il.Text = "    "
        End If
        Edge_il.SelectAll()
        Call Set_Color("i端継手長")
        Label_Gir.Text = "★拾い対称の梁の内法長さ、必須"
    End Sub
    Private Sub Edge_il_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Edge_il.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Up and Left from Edge_il go back to sigL, and Down, Enter and Right go to Center_l. This
        ' starts the chain Edge_il, Center_l, Edge_jl, cfuL.
        If KeyCode = 38 Then
            sigL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            Center_l.Focus()
        End If
        If KeyCode = 39 Then
            If Edge_il.SelectionStart = Len(Edge_il.Text) Then
                Center_l.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If Edge_il.SelectionStart = 0 Then
                sigL.Focus()
            End If
        End If
    End Sub
    Private Sub Edge_il_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Edge_il.Leave
        ' Trims only; the length text is not checked or converted here before Put_Data.
        Edge_il.Text = Trim(Edge_il.Text)
        Call Put_Data()
    End Sub
    Private Sub Center_l_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Center_l.Enter
        If Len(Trim(Center_l.Text)) <= 0 Then
            Center_l.Text = "    "
        End If
        Center_l.SelectAll()
        Call Set_Color("内法")
        Label_Gir.Text = "★拾い対称の梁の内法長さ、必須"
    End Sub
    Private Sub Center_l_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Center_l.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Center_l sits between the two end lengths, with Edge_il before it and Edge_jl after it.
        If KeyCode = 38 Then
            Edge_il.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            Edge_jl.Focus()
        End If
        If KeyCode = 39 Then
            If Center_l.SelectionStart = Len(Center_l.Text) Then
                Edge_jl.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If Center_l.SelectionStart = 0 Then
                Edge_il.Focus()
            End If
        End If
    End Sub
    Private Sub Center_l_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Center_l.Leave
        Center_l.Text = Trim(Center_l.Text)
        Call Put_Data()
    End Sub
    Private Sub Edge_jl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Edge_jl.Enter
        If Len(Trim(Edge_jl.Text)) <= 0 Then
            Edge_jl.Text = "    "
        End If
        Edge_jl.SelectAll()
        Call Set_Color("j端継手長")
        Label_Gir.Text = "★拾い対称の梁の内法長さ、必須"
    End Sub
    Private Sub Edge_jl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Edge_jl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' After the j-end length, Down, Enter and Right move on to cfuL, the left support member.
        If KeyCode = 38 Then
            Center_l.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            cfuL.Focus()
        End If
        If KeyCode = 39 Then
            If Edge_jl.SelectionStart = Len(Edge_jl.Text) Then
                cfuL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If Edge_jl.SelectionStart = 0 Then
                Center_l.Focus()
            End If
        End If
    End Sub
    Private Sub Edge_jl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Edge_jl.Leave
        Edge_jl.Text = Trim(Edge_jl.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Enter handler for the i-end support member. It shares the "i端支点" colour key with cyoL and
    ''' croL and loads the "i端支点梁柱" pick list.
    ''' </summary>
    Private Sub CfuL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuL.Enter
        If Len(Trim(cfuL.Text)) <= 0 Then
            cfuL.Text = "    "
        End If
        cfuL.SelectAll()
        Call Set_Color("i端支点")

        Label_Gir.Text = "★左節点を支持する部材符号。（柱・梁）"
        master_nam = "i端支点梁柱"
        Call Set_List_master()
    End Sub
    Private Sub CfuL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Up and Left from cfuL go to sigL, not to Edge_jl, so backward moves do not retrace the
        ' forward chain.
        If KeyCode = 38 Then
            sigL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            cyoL.Focus()
        End If
        If KeyCode = 39 Then
            If cfuL.SelectionStart = Len(cfuL.Text) Then
                cyoL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cfuL.SelectionStart = 0 Then
                sigL.Focus()
            End If
        End If
    End Sub
    Private Sub CfuL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuL.Leave
        ' When the support member is blank, the boxes that depend on it are cleared too: cbuL,
        ' cwwL, the offset cyoL and the rotation croL. Because this happens before Put_Data, the
        ' cleared values are already in place when the data is stored.
        If Len(Trim(cfuL.Text)) <= 0 Then
            cbuL.Text = ""
            cwwL.Text = ""
            cyoL.Text = ""
            croL.Text = ""
        End If
        ' The trim runs after the blank check, so a placeholder of four spaces counts as blank and
        ' triggers the clearing above.
        cfuL.Text = Trim(cfuL.Text)
        Call Put_Data()
    End Sub
    Private Sub CyoL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Enter
        If Len(Trim(cyoL.Text)) <= 0 Then
            cyoL.Text = "    "
        End If
        cyoL.SelectAll()
        ' The offset box loads no pick list. The hint asks for L, C or R combined with a relative
        ' distance in mm.
        Call Set_Color("i端支点")
        Label_Gir.Text = "★左節点部材の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub
    Private Sub CyoL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            cfuL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            croL.Focus()
        End If
        If KeyCode = 39 Then
            If cyoL.SelectionStart = Len(cyoL.Text) Then
                croL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cyoL.SelectionStart = 0 Then
                cfuL.Focus()
            End If
        End If
    End Sub
    Private Sub CyoL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Leave
        ' Only non-blank text is uppercased, so letters are stored in a single case. For example,
        ' " c150 " becomes "C150".
        If Len(Trim(cyoL.Text)) > 0 Then
            cyoL.Text = Trim(cyoL.Text.ToUpper)
        End If
        ' The second trim handles the blank case. An untouched "    " skips the uppercase branch
        ' and ends here as "".
        cyoL.Text = Trim(cyoL.Text)
        Call Put_Data()
    End Sub
    Private Sub CroL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Enter
        If Len(Trim(croL.Text)) <= 0 Then
            croL.Text = "    "
        End If
        croL.SelectAll()
        Call Set_Color("i端支点")
        ' The hint says rotation is given in 90° steps, counter-clockwise positive, and is left
        ' empty only for columns.
        Label_Gir.Text = "★左節点部材の回転(柱の場合のみ未入力)　90°単位　反時計廻（正）"
    End Sub
    Private Sub CroL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            cyoL.Focus()
        End If
        ' From the left rotation, Down, Enter and Right continue to the right support member cfuR.
        If KeyCode = 40 Or KeyCode = 13 Then
            cfuR.Focus()
        End If
        If KeyCode = 39 Then
            If croL.SelectionStart = Len(croL.Text) Then
                cfuR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If croL.SelectionStart = 0 Then
                cyoL.Focus()
            End If
        End If
    End Sub
    Private Sub CroL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Leave
        croL.Text = Trim(croL.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Right-side counterpart of CfuL_Enter. It uses the "j端支点" colour key and the "j端支点梁柱" pick
    ''' list.
    ''' </summary>
    Private Sub CfuR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuR.Enter
        If Len(Trim(cfuR.Text)) <= 0 Then
            cfuR.Text = "    "
        End If
        cfuR.SelectAll()
        Call Set_Color("j端支点")
        Label_Gir.Text = "★右節点を支持する部材符号。（柱・梁）"
        master_nam = "j端支点梁柱"
        Call Set_List_master()
    End Sub
    Private Sub CfuR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Up and Left from cfuR return to cfuL, so Up moves between the two support members rather
        ' than to croL.
        If KeyCode = 38 Then
            cfuL.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            cyoR.Focus()
        End If
        If KeyCode = 39 Then
            If cfuR.SelectionStart = Len(cfuR.Text) Then
                cyoR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cfuR.SelectionStart = 0 Then
                cfuL.Focus()
            End If
        End If
    End Sub
    Private Sub CfuR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuR.Leave
        ' A blank right support member clears cbuR, cwwR, cyoR and croR before storing, as on the
        ' left side.
        If Len(Trim(cfuR.Text)) <= 0 Then
            cbuR.Text = ""
            cwwR.Text = ""
            cyoR.Text = ""
            croR.Text = ""
        End If
        cfuR.Text = Trim(cfuR.Text)
        Call Put_Data()
    End Sub
    Private Sub CyoR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Enter
        If Len(Trim(cyoR.Text)) <= 0 Then
            cyoR.Text = "    "
        End If
        cyoR.SelectAll()
        Call Set_Color("j端支点")
        Label_Gir.Text = "★右節点部材の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub
    Private Sub CyoR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            cfuR.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            croR.Focus()
        End If
        If KeyCode = 39 Then
            If cyoR.SelectionStart = Len(cyoR.Text) Then
                croR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cyoR.SelectionStart = 0 Then
                cfuR.Focus()
            End If
        End If
    End Sub
    Private Sub CyoR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Leave
        ' Uppercases and trims in one step with no blank check. A blank box still ends as "", the
        ' same result CyoL_Leave reaches in two steps.
        cyoR.Text = Trim(cyoR.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub CroR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croR.Enter
        If Len(Trim(croR.Text)) <= 0 Then
            croR.Text = "    "
        End If
        croR.SelectAll()
        Call Set_Color("j端支点")
        Label_Gir.Text = "★右節点部材の回転(柱の場合のみ未入力)　90°単位　反時計廻（正）"
    End Sub
    Private Sub CroR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            cyoR.Focus()
        End If
        ' The right rotation is the last box in this chain. Down, Enter and Right hand focus to
        ' DataGridView101.
        If KeyCode = 40 Or KeyCode = 13 Then
            DataGridView101.Focus()
        End If
        If KeyCode = 39 Then
            If croR.SelectionStart = Len(croR.Text) Then
                DataGridView101.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If croR.SelectionStart = 0 Then
                cyoR.Focus()
            End If
        End If
    End Sub
    Private Sub CroR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles croR.Leave
        croR.Text = Trim(croR.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' The joint-count boxes set only the placeholder and colour group. They do not change
    ''' Label_Gir, so the previous field's hint stays visible.
    ''' </summary>
    Private Sub Jnt_nL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnt_nL.Enter
        If Len(Trim(jnt_nL.Text)) <= 0 Then
            jnt_nL.Text = "    "
        End If
        jnt_nL.SelectAll()
        Call Set_Color("梁左")
    End Sub
    Private Sub Jnt_nL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jnt_nL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Up and Left from jnt_nL lead to croR.
        If KeyCode = 38 Then
            croR.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            jnt_nR.Focus()
        End If
        If KeyCode = 39 Then
            If jnt_nL.SelectionStart = Len(jnt_nL.Text) Then
                jnt_nR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If jnt_nL.SelectionStart = 0 Then
                croR.Focus()
            End If
        End If
    End Sub
    Private Sub Jnt_nL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnt_nL.Leave
        jnt_nL.Text = Trim(jnt_nL.Text)
        Call Put_Data()
    End Sub
    Private Sub Jnt_nR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnt_nR.Enter
        If Len(Trim(jnt_nR.Text)) <= 0 Then
            jnt_nR.Text = "    "
        End If
        jnt_nR.SelectAll()
        Call Set_Color("梁右")
    End Sub
    Private Sub Jnt_nR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jnt_nR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            jnt_nL.Focus()
        End If
        ' From jnt_nR, forward keys move into the weld block, starting at You_Fu_i.
        If KeyCode = 40 Or KeyCode = 13 Then
            You_Fu_i.Focus()
        End If
        If KeyCode = 39 Then
            If jnt_nR.SelectionStart = Len(jnt_nR.Text) Then
                You_Fu_i.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If jnt_nR.SelectionStart = 0 Then
                jnt_nL.Focus()
            End If
        End If
    End Sub
    Private Sub Jnt_nR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnt_nR.Leave
        jnt_nR.Text = Trim(jnt_nR.Text)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Each of the six weld boxes calls Set_Color with an empty key and loads its own pick list
    ''' through master_nam. The six keys are i-end upper flange, lower flange and web, then the same
    ''' three for the j end.
    ''' </summary>
    Private Sub You_Fu_i_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fu_i.Enter
        If Len(Trim(You_Fu_i.Text)) <= 0 Then
            You_Fu_i.Text = "    "
        End If
        You_Fu_i.SelectAll()
        Call Set_Color("")
        master_nam = "溶接i端ﾌﾗﾝｼﾞ上端"
        Call Set_List_master()
    End Sub
    Private Sub You_Fu_i_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_Fu_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            jnt_nR.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            You_Fd_i.Focus()
        End If
        If KeyCode = 39 Then
            If You_Fu_i.SelectionStart = Len(You_Fu_i.Text) Then
                You_Fd_i.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_Fu_i.SelectionStart = 0 Then
                jnt_nR.Focus()
            End If
        End If
    End Sub
    Private Sub You_Fu_i_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fu_i.Leave
        ' Weld codes are uppercased and trimmed before storing. For example, " a6 " becomes "A6".
        You_Fu_i.Text = Trim(You_Fu_i.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub You_Fd_i_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fd_i.Enter
        If Len(Trim(You_Fd_i.Text)) <= 0 Then
            You_Fd_i.Text = "    "
        End If
        You_Fd_i.SelectAll()
        Call Set_Color("")
        master_nam = "溶接i端ﾌﾗﾝｼﾞ下端"
        Call Set_List_master()
    End Sub
    Private Sub You_Fd_i_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_Fd_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            You_Fu_i.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            You_W_i.Focus()
        End If
        If KeyCode = 39 Then
            If You_Fd_i.SelectionStart = Len(You_Fd_i.Text) Then
                You_W_i.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_Fd_i.SelectionStart = 0 Then
                You_Fu_i.Focus()
            End If
        End If
    End Sub
    Private Sub You_Fd_i_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fd_i.Leave
        You_Fd_i.Text = Trim(You_Fd_i.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub You_W_i_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_W_i.Enter
        If Len(Trim(You_W_i.Text)) <= 0 Then
            You_W_i.Text = "    "
        End If
        You_W_i.SelectAll()
        Call Set_Color("")
        master_nam = "溶接i端ｳｴﾌﾞ"
        Call Set_List_master()
    End Sub
    Private Sub You_W_i_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_W_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            You_Fd_i.Focus()
        End If
        ' Forward keys from the i-end web go to the j-end upper flange, so the chain runs through
        ' all i-end boxes before the j-end ones.
        If KeyCode = 40 Or KeyCode = 13 Then
            You_Fu_j.Focus()
        End If
        If KeyCode = 39 Then
            If You_W_i.SelectionStart = Len(You_W_i.Text) Then
                You_Fu_j.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_W_i.SelectionStart = 0 Then
                You_Fd_i.Focus()
            End If
        End If
    End Sub
    Private Sub You_W_i_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_W_i.Leave
        You_W_i.Text = Trim(You_W_i.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub You_Fu_j_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fu_j.Enter
        If Len(Trim(You_Fu_j.Text)) <= 0 Then
            You_Fu_j.Text = "    "
        End If
        You_Fu_j.SelectAll()
        Call Set_Color("")
        master_nam = "溶接j端ﾌﾗﾝｼﾞ上端"
        Call Set_List_master()
    End Sub
    Private Sub You_Fu_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_Fu_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Up and Left from You_Fu_j jump back to You_Fu_i, so Up and Left pair each j-end box with
        ' its i-end partner rather than the box just before it.
        If KeyCode = 38 Then
            You_Fu_i.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            You_Fd_j.Focus()
        End If
        If KeyCode = 39 Then
            If You_Fu_j.SelectionStart = Len(You_Fu_j.Text) Then
                You_Fd_j.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_Fu_j.SelectionStart = 0 Then
                You_Fu_i.Focus()
            End If
        End If
    End Sub
    Private Sub You_Fu_j_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fu_j.Leave
        You_Fu_j.Text = Trim(You_Fu_j.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub You_Fd_j_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fd_j.Enter
        If Len(Trim(You_Fd_j.Text)) <= 0 Then
            You_Fd_j.Text = "    "
        End If
        You_Fd_j.SelectAll()
        Call Set_Color("")
        master_nam = "溶接j端ﾌﾗﾝｼﾞ下端"
        Call Set_List_master()
    End Sub
    Private Sub You_Fd_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_Fd_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            You_Fu_j.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            You_W_j.Focus()
        End If
        If KeyCode = 39 Then
            If You_Fd_j.SelectionStart = Len(You_Fd_j.Text) Then
                You_W_j.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_Fd_j.SelectionStart = 0 Then
                You_Fu_j.Focus()
            End If
        End If
    End Sub
    Private Sub You_Fd_j_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_Fd_j.Leave
        You_Fd_j.Text = Trim(You_Fd_j.Text.ToUpper)
        Call Put_Data()
    End Sub
    Private Sub You_W_j_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_W_j.Enter
        If Len(Trim(You_W_j.Text)) <= 0 Then
            You_W_j.Text = "    "
        End If
        You_W_j.SelectAll()
        Call Set_Color("")
        master_nam = "溶接j端ｳｴﾌﾞ"
        Call Set_List_master()
    End Sub
    Private Sub You_W_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles You_W_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            You_Fd_j.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Down, Enter and Right from the last weld field go to sabi_Kom, and Up from sabi_Kom
            ' comes back here.
            sabi_Kom.Focus()
        End If
        If KeyCode = 39 Then
            If You_W_j.SelectionStart = Len(You_W_j.Text) Then
                sabi_Kom.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If You_W_j.SelectionStart = 0 Then
                You_Fd_j.Focus()
            End If
        End If
    End Sub
    Private Sub You_W_j_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles You_W_j.Leave
        You_W_j.Text = Trim(You_W_j.Text.ToUpper)
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Rust-prevention material box. It loads the "錆止め" pick list, and its Up and Left keys return
    ''' to You_W_j.
    ''' </summary>
    Private Sub Sabi_Kome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sabi_Kom.Enter
        If Len(Trim(sabi_Kom.Text)) <= 0 Then
            sabi_Kom.Text = "    "
        End If
        sabi_Kom.SelectAll()
        Call Set_Color("")
        master_nam = "錆止め"
        Call Set_List_master()
    End Sub
    Private Sub Sabi_Kom_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sabi_Kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            You_W_j.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            sabi_Pos.Focus()
        End If
        If KeyCode = 39 Then
            If sabi_Kom.SelectionStart = Len(sabi_Kom.Text) Then
                sabi_Pos.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If sabi_Kom.SelectionStart = 0 Then
                You_W_j.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike most boxes, this Leave handler does not trim. A placeholder left untouched is stored
    ''' as the four spaces.
    ''' </summary>
    Private Sub Sabi_Kom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sabi_Kom.Leave
        Call Put_Data()
    End Sub
    Private Sub Sabi_Pos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sabi_Pos.Enter
        If Len(Trim(sabi_Pos.Text)) <= 0 Then
            sabi_Pos.Text = "    "
        End If
        ' sabi_Pos and taika_Pos reset master_nam before calling Set_List_master, so the key from
        ' the previous field is not reused.
        sabi_Pos.SelectAll()
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub
    Private Sub Sabi_Pos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sabi_Pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            sabi_Kom.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            taika_Kom.Focus()
        End If
        If KeyCode = 39 Then
            If sabi_Pos.SelectionStart = Len(sabi_Pos.Text) Then
                taika_Kom.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If sabi_Pos.SelectionStart = 0 Then
                sabi_Kom.Focus()
            End If
        End If
    End Sub
    Private Sub Sabi_Pos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sabi_Pos.Leave
        ' Position text is uppercased and trimmed first. The shorthand "1" is then replaced by
        ' "LRUD", so " 1 " stores as "LRUD" and "lr" stores as "LR".
        sabi_Pos.Text = Trim(sabi_Pos.Text.ToUpper)
        If sabi_Pos.Text = "1" Then
            sabi_Pos.Text = "LRUD"
        End If
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Fireproofing material box. It loads the "耐火被覆" pick list and, like sabi_Kom, stores its text
    ''' on Leave without trimming.
    ''' </summary>
    Private Sub Taika_Kom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Kom.Enter
        If Len(Trim(taika_Kom.Text)) <= 0 Then
            taika_Kom.Text = "    "
        End If
        taika_Kom.SelectAll()
        Call Set_Color("")
        master_nam = "耐火被覆"
        Call Set_List_master()
    End Sub
    Private Sub Taika_Kom_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles taika_Kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            sabi_Pos.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            taika_Pos.Focus()
        End If
        If KeyCode = 39 Then
            If taika_Kom.SelectionStart = Len(taika_Kom.Text) Then
                taika_Pos.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If taika_Kom.SelectionStart = 0 Then
                sabi_Pos.Focus()
            End If
        End If
    End Sub
    Private Sub Taika_Kom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Kom.Leave
        Call Put_Data()
    End Sub
    Private Sub Taika_Pos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Pos.Enter
        If Len(Trim(taika_Pos.Text)) <= 0 Then
            taika_Pos.Text = "    "
        End If
        taika_Pos.SelectAll()
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub
    Private Sub Taika_Pos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles taika_Pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then
            taika_Kom.Focus()
        End If
        ' Forward keys from taika_Pos move on to taika_Clr, which ends the chain in this file.
        If KeyCode = 40 Or KeyCode = 13 Then
            taika_Clr.Focus()
        End If
        If KeyCode = 39 Then
            If taika_Pos.SelectionStart = Len(taika_Pos.Text) Then
                taika_Clr.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If taika_Pos.SelectionStart = 0 Then
                taika_Kom.Focus()
            End If
        End If
    End Sub
    Private Sub Taika_Pos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Pos.Leave
        ' Same normalization as sabi_Pos: uppercase and trim, then expand "1" to "LRUD" before
        ' Put_Data.
        taika_Pos.Text = Trim(taika_Pos.Text.ToUpper)
        If taika_Pos.Text = "1" Then
            taika_Pos.Text = "LRUD"
        End If
        Call Put_Data()
    End Sub
#End Region
End Class
