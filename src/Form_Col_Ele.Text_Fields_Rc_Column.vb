' Drives keyboard entry and field syncing for a member-definition form (titled 部材定義). The KeyDown
' handlers move focus down a fixed chain of controls on Enter or Down, and back on Up or on Left
' with the caret at position 0. Home jumps to bfu and End closes the form. When a "0" field loses
' focus, the Leave handlers copy its value to the matching "1" field (in 全断面 mode, or when that
' field is blank), redraw through Draw_Pict1_Col_Ele, and for some fields refresh the list through
' List_no_Up. The code text in bfu is the shared key: the load handlers use it and the kai and fug
' split, and List_no_Up files every row under it. The menu handlers paste from List_no_Copy_fu or
' delete the selected list row together with its temp file.
Partial Friend Class Form_Col_Ele
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Yes acts. No leaves through Exit Sub, and Cancel falls past the If with the same
    ''' effect, so both end with nothing changed.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim msg_ As String
        Dim answer As MsgBoxResult
        Dim message As String
        msg_ = "部材定義"
        ' A source made only of spaces trims to length 0, so it is rejected the same way as an
        ' empty one.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            message = "コピー元が指定されていません。"
            answer = MessageBox.Show(message, msg_, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        message = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
        answer = MessageBox.Show(message, msg_, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If answer = MsgBoxResult.Yes Then
            ' Loads the stored data for the copy source, using the current kai and fug text, into
            ' the fields. The row is then written with List_no_Up under bfu.Text, not under the
            ' source code, and the fields are filled once more from the result.
            Col_Ele_Get(List_no_Copy_fu, kai.Text, fug.Text)
            Set_Ele_Text()
            List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")
            Set_Ele_Text()
        ElseIf answer = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Deletes the code in the selected list row, after confirmation. It removes the row's temp
    ''' file and the list entry, then calls Clr_Text(1).
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim msg_ As String
        Dim answer As MsgBoxResult
        Dim message As String
        Dim ln As String

        msg_ = "部材定義"
        ' SelectedIndex is -1 when no row is selected. That leaves ln empty, so the check below
        ' shows the "not specified" message instead of indexing Items.
        If List_no.SelectedIndex < 0 Then
            ln = ""
        Else
            ' The code is taken from the first 10 characters of the row and then trimmed. For
            ' example, "A1" padded to 10 characters and followed by other text gives "A1". This
            ' matches the 10-character limit that Bfu_Leave enforces on input.
            ln = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
        End If
        If Len(Trim(ln)) <= 0 Then
            message = "削除符号が指定されていません。"
            answer = MessageBox.Show(message, msg_, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        message = "< " & ln & " >を削除します。よろしいですか？"
        answer = MessageBox.Show(message, msg_, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If answer = MsgBoxResult.Yes Then
            Dim datafile As String
            ' The temp file name is built from Data_Dir plus the value Set_Ident_Code returns for
            ' the code. Any change to that naming has to stay consistent with wherever these files
            ' are written.
            datafile = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code(ln) & ".tmp"
            ' Dir returns an empty string when no matching normal file exists. Kill is therefore
            ' only called for a file that is present, and a missing file does not raise an error.
            If Len(Dir(datafile, FileAttribute.Normal)) > 0 Then Kill(datafile)
            ' The row is removed only after the file step succeeds. SelectedIndex is still valid
            ' here because nothing above changes the selection.
            List_no.Items.RemoveAt(List_no.SelectedIndex)
            Clr_Text(1)
        ElseIf answer = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Thin wrapper that shows an OK-only MsgBox. It takes the text first and the title second.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' When bfu already holds a code, Put_data is called with 0 on entry. The whole text is then
    ''' selected so typing replaces it.
    ''' </summary>
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Dim Flg_Col_Ele As Object
            Flg_Col_Ele = 0 '読み込むデータファイルが異なるためここだけの処理
            Put_data(Flg_Col_Ele)
        End If
        bfu.SelectAll()

    End Sub

    ''' <summary>
    ''' End closes the form. Down and Enter both move on to Copy_fu. bfu is the head of the chain,
    ''' so it has no Up or Left case.
    ''' </summary>
    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Down
                Copy_fu.Focus()
            Case System.Windows.Forms.Keys.Enter
                Copy_fu.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Blank input is ignored. Input longer than 10 trimmed characters only shows a warning and
    ''' loads nothing, because the delete handler reads codes from a 10-character slice.
    ''' </summary>
    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave

        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub
        If Len(Trim(bfu.Text)) > 10 Then
            Msg_Box("半角10文字を超えています", "区分入力")
            Exit Sub
        End If
        ' In this file, kai and fug are rewritten from bfu only by Kai_Enter and Fug_Enter. Here
        ' they still hold whatever was last placed in them when Col_Ele_Get runs.
        Col_Ele_Get(bfu.Text, kai.Text, fug.Text)
        Set_Ele_Text()
        ' The list row is refreshed with bfu plus the bb0, dd0, bzx0 and bzy0 texts after they
        ' have been filled. The last argument is passed as an empty string.
        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")
    End Sub

    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub

    ''' <summary>
    ''' Home and Up return to bfu. Down and Enter go on to kai. Left moves focus back only when the
    ''' caret is already at the start, so inside the text Left still moves the caret.
    ''' </summary>
    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bfu.Focus()
            Case System.Windows.Forms.Keys.Down
                kai.Focus()
            Case System.Windows.Forms.Keys.Enter
                kai.Focus()
            Case System.Windows.Forms.Keys.Left
                If Copy_fu.SelectionStart = 0 Then bfu.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Leaving a non-blank Copy_fu loads that code's data into the fields straight away. The row is
    ''' still written under bfu.Text, so the copied values are stored as the current member.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) > 0 Then
            Col_Ele_Get(Copy_fu.Text, kai.Text, fug.Text)
            Set_Ele_Text()
            List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")
        End If
    End Sub

    ''' <summary>
    ''' Splits bfu at its first letter, half-width or full-width, into the part before it (Col_Kai,
    ''' shown in kai) and the rest (Col_Fug, shown in fug). For example, "2C1" gives "2" and "C1",
    ''' while "C1" gives "" and "C1".
    ''' </summary>
    Private Sub Kai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles kai.Enter
        Dim W_Char As String   '一文字抽出用
        Dim Strw As Short
        ' An empty bfu skips the loop. A bfu with no letter runs to the end without a match. In
        ' both cases kai, fug, Col_Kai and Col_Fug keep their previous values.
        For Strw = 1 To Len(bfu.Text)
            W_Char = Microsoft.VisualBasic.Mid(bfu.Text, Strw, 1)
            If W_Char Like "*[a-z,A-Z,ａ-ｚ,Ａ-Ｚ]*" Then
                ' Mid needs a length of at least 0, so a letter in position 1 is handled
                ' separately and gives an empty leading part.
                If Strw > 1 Then Col_Kai = Mid(bfu.Text, 1, Strw - 1) Else Col_Kai = ""
                Col_Fug = Mid(bfu.Text, Strw)
                kai.Text = Col_Kai
                fug.Text = Col_Fug
                Exit For
            End If
        Next Strw

        kai.SelectAll()
    End Sub

    Private Sub Kai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kai.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                Copy_fu.Focus()
            Case System.Windows.Forms.Keys.Down
                fug.Focus()
            Case System.Windows.Forms.Keys.Enter
                fug.Focus()
            Case System.Windows.Forms.Keys.Left
                If kai.SelectionStart = 0 Then Copy_fu.Focus()
        End Select

    End Sub

    Private Sub Kai_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kai.Leave
        '階リーブ 
    End Sub

    ''' <summary>
    ''' Repeats the same split as Kai_Enter, so fug is refreshed from bfu even when focus reaches it
    ''' directly, for example by mouse or Tab.
    ''' </summary>
    Private Sub Fug_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fug.Enter
        Dim W_Char As String   '一文字抽出用
        Dim Strw As Short
        For Strw = 1 To Len(bfu.Text)
            W_Char = Microsoft.VisualBasic.Mid(bfu.Text, Strw, 1)
            If W_Char Like "*[a-z,A-Z,ａ-ｚ,Ａ-Ｚ]*" Then
                If Strw > 1 Then Col_Kai = Mid(bfu.Text, 1, Strw - 1) Else Col_Kai = ""
                Col_Fug = Mid(bfu.Text, Strw)
                kai.Text = Col_Kai
                fug.Text = Col_Fug
                Exit For
            End If
        Next Strw

        fug.SelectAll()
    End Sub

    ''' <summary>
    ''' Down and Enter move on to Combo_Koz. Up and Left at the caret start go back to kai.
    ''' </summary>
    Private Sub Fug_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fug.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                kai.Focus()
            Case System.Windows.Forms.Keys.Down
                Combo_Koz.Focus()
            Case System.Windows.Forms.Keys.Enter
                Combo_Koz.Focus()
            Case System.Windows.Forms.Keys.Left
                If fug.SelectionStart = 0 Then kai.Focus()
        End Select

    End Sub

    Private Sub Fug_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fug.Leave
        '符号 
    End Sub

    ''' <summary>
    ''' Up and Down have no case here, so the combo keeps its own item stepping. Only Enter moves
    ''' forward, to Combo_Bui.
    ''' </summary>
    Private Sub Combo_Koz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Koz.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Enter
                Combo_Bui.Focus()
            Case System.Windows.Forms.Keys.Left
                If Combo_Koz.SelectionStart = 0 Then fug.Focus()
        End Select

    End Sub

    Private Sub Combo_Bui_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Bui.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Enter
                Combo_dammy.Focus()
            Case System.Windows.Forms.Keys.Left
                If Combo_Bui.SelectionStart = 0 Then Combo_Koz.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' A blank entry is given the default 数量拾う before the text is selected.
    ''' </summary>
    Private Sub Combo_dammy_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_dammy.Enter
        If Len(Trim(Combo_dammy.Text)) <= 0 Then Combo_dammy.Text = "数量拾う"
        Combo_dammy.SelectAll()
    End Sub

    ''' <summary>
    ''' This handler has no End case, so End does not close the form from this field.
    ''' </summary>
    Private Sub Combo_dammy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_dammy.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Up
                Combo_Bui.Focus()
            Case System.Windows.Forms.Keys.Enter

                ' Enter goes to the first input control of the tab page now shown: index 0 goes to
                ' Combo_rc_syu, 1 to Combo_bjtp, 2 to Combo_ste_syu and 3 to Fcon. Any other index
                ' leaves focus where it is.
                Select Case TabControl1.SelectedIndex
                    Case 0
                        Combo_rc_syu.Focus()
                    Case 1
                        Combo_bjtp.Focus()
                    Case 2
                        Combo_ste_syu.Focus()
                    Case 3
                        Fcon.Focus()
                End Select

            Case System.Windows.Forms.Keys.Left
                If Combo_dammy.SelectionStart = 0 Then Combo_Bui.Focus()
        End Select
    End Sub

    Private Sub Combo_dammy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_dammy.Leave

    End Sub

    Private Sub Combo_rc_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_rc_syu.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Enter
                ps0.Focus()
            Case System.Windows.Forms.Keys.Left
                If Combo_rc_syu.SelectionStart = 0 Then fug.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Sets the two section labels from the chosen mode. The comparisons are exact string matches,
    ''' so the combo items must be spelled exactly as these literals, including the half-width
    ''' middle dot. Any other text changes nothing.
    ''' </summary>
    Private Sub Combo_rc_syu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_rc_syu.Leave
        Select Case Combo_rc_syu.Text
            ' In 全断面 mode only one section is used. ps1 is cleared and every paired "0" value is
            ' copied into its "1" field, so both sides agree before any later per-field mirroring.
            Case "全断面"
                ps0.Text = "全断面"
                ps1.Text = ""
                bb1.Text = bb0.Text
                dd1.Text = dd0.Text
                bxn1.Text = bxn0.Text
                byn1.Text = byn0.Text
                hp_k1.Text = hp_k0.Text
                hp_xn1.Text = hp_xn0.Text
                hp_yn1.Text = hp_yn0.Text
                hp_p1.Text = hp_p0.Text
            ' In 柱頭･柱脚 mode only the labels change. The "1" fields keep their own values so the
            ' second section can differ from the first.
            Case "柱頭･柱脚"

                ps0.Text = "柱頭"
                ps1.Text = "柱脚"
        End Select
    End Sub

    Private Sub Ps0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps0.Enter
        ps0.SelectAll()
    End Sub

    Private Sub Ps0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ps0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                Combo_rc_syu.Focus()
            Case System.Windows.Forms.Keys.Down
                bb0.Focus()
            Case System.Windows.Forms.Keys.Enter
                bb0.Focus()
            Case System.Windows.Forms.Keys.Left
                If ps0.SelectionStart = 0 Then Combo_rc_syu.Focus()
        End Select
    End Sub

    Private Sub Ps0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps0.Leave

    End Sub

    Private Sub Bb0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.Enter
        bb0.SelectAll()
    End Sub

    Private Sub Bb0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bb0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                Combo_rc_syu.Focus()
            Case System.Windows.Forms.Keys.Down
                dd0.Focus()
            Case System.Windows.Forms.Keys.Enter
                dd0.Focus()
            Case System.Windows.Forms.Keys.Left
                If bb0.SelectionStart = 0 Then Combo_rc_syu.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors bb0 to bb1 only in 全断面 mode, redraws, and refreshes the list row, because bb0 is one
    ''' of the values List_no_Up receives.
    ''' </summary>
    Private Sub Bb0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.Leave
        If Combo_rc_syu.Text = "全断面" Then bb1.Text = bb0.Text
        Draw_Pict1_Col_Ele()
        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")
    End Sub

    Private Sub Bb0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb0.TextChanged

    End Sub


    Private Sub Dd0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.Enter
        dd0.SelectAll()

    End Sub


    Private Sub Dd0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dd0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bb0.Focus()
            Case System.Windows.Forms.Keys.Down
                bk0.Focus()
            Case System.Windows.Forms.Keys.Enter
                bk0.Focus()
            Case System.Windows.Forms.Keys.Left
                If dd0.SelectionStart = 0 Then bb0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same as Bb0_Leave, for dd0 and dd1. dd0 is also passed to List_no_Up, so the row is
    ''' refreshed too.
    ''' </summary>
    Private Sub Dd0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.Leave
        If Combo_rc_syu.Text = "全断面" Then dd1.Text = dd0.Text
        Draw_Pict1_Col_Ele()
        List_no_Up(bfu.Text, bb0.Text, dd0.Text, bzx0.Text, bzy0.Text, "")
    End Sub

    Private Sub Dd0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd0.TextChanged

    End Sub

    ''' <summary>
    ''' A field with at most one non-space character is reset to "D". Any single character, such as
    ''' "X", is replaced.
    ''' </summary>
    Private Sub Bar_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk0.Enter

        If Len(Trim(bk0.Text)) <= 1 Then bk0.Text = "D"
        ' Selection starts after the first character, so typing replaces only what follows it. For
        ' example, with "D13" the selection covers "13" and the leading "D" stays.
        bk0.SelectionStart = 1
        bk0.SelectionLength = Len(bk0.Text)
        bk0.Focus()

    End Sub

    Private Sub Bar_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bk0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bb0.Focus()
            Case System.Windows.Forms.Keys.Down
                bxn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                bxn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If bk0.SelectionStart = 0 Then bb0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' At most one non-space character, such as a bare "D", is cleared to "" before redrawing. The
    ''' prefix placed by Bar_k_Enter is therefore never left on its own.
    ''' </summary>
    Private Sub Bar_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk0.Leave

        If Len(Trim(bk0.Text)) <= 1 Then bk0.Text = ""
        Draw_Pict1_Col_Ele()

    End Sub

    ''' <summary>
    ''' Unlike the other paired fields, bk1 follows bk0 on every change whatever mode Combo_rc_syu
    ''' is in. This includes the "D" set on entry and the clearing on leave.
    ''' </summary>
    Private Sub Bar_k_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk0.TextChanged
        bk1.Text = bk0.Text
    End Sub

    ''' <summary>
    ''' The paired combos (bza, hp_za, hp_tp) are mirrored on selection change, and only in 全断面
    ''' mode.
    ''' </summary>
    Private Sub Combo_bza0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_bza0.SelectedIndexChanged
        If Combo_rc_syu.Text = "全断面" Then Combo_bza1.Text = Combo_bza0.Text
    End Sub

    Private Sub Bxn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bxn0.Enter
        bxn0.SelectAll()
    End Sub
    Private Sub Bxn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bxn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bk0.Focus()
            Case System.Windows.Forms.Keys.Down
                byn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                byn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If bxn0.SelectionStart = 0 Then bk0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors bxn0 only in 全断面 mode, then redraws. List_no_Up is not called because bxn0 is not
    ''' one of its arguments.
    ''' </summary>
    Private Sub Bxn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bxn0.Leave
        If Combo_rc_syu.Text = "全断面" Then bxn1.Text = bxn0.Text
        Draw_Pict1_Col_Ele()
    End Sub

    Private Sub Byn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles byn0.Enter
        byn0.SelectAll()
    End Sub

    Private Sub Byn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles byn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bxn0.Focus()
            Case System.Windows.Forms.Keys.Down
                hp_k0.Focus()
            Case System.Windows.Forms.Keys.Enter
                hp_k0.Focus()
            Case System.Windows.Forms.Keys.Left
                If byn0.SelectionStart = 0 Then bxn0.Focus()
        End Select
    End Sub

    Private Sub Byn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles byn0.Leave
        If Combo_rc_syu.Text = "全断面" Then byn1.Text = byn0.Text
        Draw_Pict1_Col_Ele()
    End Sub

    ''' <summary>
    ''' Same prefix handling as Bar_k_Enter. A near-empty field becomes "D" and the selection starts
    ''' after the first character.
    ''' </summary>
    Private Sub Hp_k0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_k0.Enter
        If Len(Trim(hp_k0.Text)) <= 1 Then hp_k0.Text = "D"
        hp_k0.SelectionStart = 1
        hp_k0.SelectionLength = Len(hp_k0.Text)
        hp_k0.Focus()
    End Sub

    Private Sub Hp_k0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_k0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bxn0.Focus()
            Case System.Windows.Forms.Keys.Down
                hp_xn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                hp_xn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If hp_k0.SelectionStart = 0 Then bxn0.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' The clearing runs before the mirror, so in 全断面 mode a bare "D" reaches hp_k1 as "". This
    ''' handler does not redraw.
    ''' </summary>
    Private Sub Hp_k0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_k0.Leave
        If Len(Trim(hp_k0.Text)) <= 1 Then hp_k0.Text = ""
        If Combo_rc_syu.Text = "全断面" Then hp_k1.Text = hp_k0.Text
    End Sub

    Private Sub Hp_k0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_k0.TextChanged

    End Sub

    Private Sub Combo_hp_za0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hp_za0.SelectedIndexChanged
        If Combo_rc_syu.Text = "全断面" Then Combo_hp_za1.Text = Combo_hp_za0.Text
    End Sub

    Private Sub Hp_xn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn0.Enter
        hp_xn0.SelectAll()
    End Sub

    Private Sub Hp_xn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_xn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                hp_k0.Focus()
            Case System.Windows.Forms.Keys.Down
                hp_yn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                hp_yn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If hp_xn0.SelectionStart = 0 Then hp_k0.Focus()
        End Select
    End Sub

    Private Sub Hp_xn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn0.Leave
        If Combo_rc_syu.Text = "全断面" Then hp_xn1.Text = hp_xn0.Text
        Draw_Pict1_Col_Ele()
    End Sub

    Private Sub Hp_xn0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn0.TextChanged

    End Sub

    Private Sub Combo_hp_tp0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_hp_tp0.SelectedIndexChanged
        If Combo_rc_syu.Text = "全断面" Then Combo_hp_tp1.Text = Combo_hp_tp0.Text
    End Sub

    Private Sub Hp_yn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn0.Enter
        hp_yn0.SelectAll()
    End Sub

    Private Sub Hp_yn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_yn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                hp_xn0.Focus()
            Case System.Windows.Forms.Keys.Down
                hp_p0.Focus()
            Case System.Windows.Forms.Keys.Enter
                hp_p0.Focus()
            Case System.Windows.Forms.Keys.Left
                If hp_yn0.SelectionStart = 0 Then hp_xn0.Focus()
        End Select
    End Sub

    Private Sub Hp_yn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn0.Leave
        If Combo_rc_syu.Text = "全断面" Then hp_yn1.Text = hp_yn0.Text
        Draw_Pict1_Col_Ele()
    End Sub


    Private Sub Hp_yn0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn0.TextChanged

    End Sub

    Private Sub Hp_p0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p0.Enter
        hp_p0.SelectAll()
    End Sub

    Private Sub Hp_p0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_p0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                hp_yn0.Focus()
            Case System.Windows.Forms.Keys.Down
                pn_k0.Focus()
            Case System.Windows.Forms.Keys.Enter
                pn_k0.Focus()
            Case System.Windows.Forms.Keys.Left
                If hp_p0.SelectionStart = 0 Then hp_yn0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors hp_p0 in 全断面 mode, without redrawing or refreshing the list.
    ''' </summary>
    Private Sub Hp_p0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p0.Leave
        If Combo_rc_syu.Text = "全断面" Then hp_p1.Text = hp_p0.Text
    End Sub

    Private Sub Hp_p0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p0.TextChanged

    End Sub

    ''' <summary>
    ''' Same prefix handling as Bar_k_Enter, applied to pn_k0.
    ''' </summary>
    Private Sub Pn_k0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k0.Enter

        If Len(Trim(pn_k0.Text)) <= 1 Then pn_k0.Text = "D"
        pn_k0.SelectionStart = 1
        pn_k0.SelectionLength = Len(pn_k0.Text)
        pn_k0.Focus()
    End Sub

    Private Sub Pn_k0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_k0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bxn0.Focus()
            Case System.Windows.Forms.Keys.Down
                pn_xn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                pn_xn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If pn_k0.SelectionStart = 0 Then bxn0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the hp and bar fields, the pn values are not mirrored by mode. They are copied only
    ''' into a "1" field that is still blank.
    ''' </summary>
    Private Sub Pn_k0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k0.Leave

        If Len(Trim(pn_k0.Text)) <= 1 Then pn_k0.Text = ""
        ' Runs after the clearing. For example, "D10" fills a blank pn_k1 with "D10", an existing
        ' "D13" in pn_k1 is kept, and a bare "D" copies "" and leaves it blank.
        If Len(Trim(pn_k1.Text)) <= 0 Then pn_k1.Text = pn_k0.Text
    End Sub

    Private Sub Pn_k0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k0.TextChanged

    End Sub

    Private Sub Pn_xn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn0.Enter
        pn_xn0.SelectAll()
    End Sub

    Private Sub Pn_xn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_xn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                pn_k0.Focus()
            Case System.Windows.Forms.Keys.Down
                pn_yn0.Focus()
            Case System.Windows.Forms.Keys.Enter
                pn_yn0.Focus()
            Case System.Windows.Forms.Keys.Left
                If pn_xn0.SelectionStart = 0 Then pn_k0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Fills pn_xn1 only when it is blank, so a value entered for the second section survives later
    ''' edits here. It then redraws.
    ''' </summary>
    Private Sub Pn_xn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn0.Leave
        If Len(Trim(pn_xn1.Text)) <= 0 Then pn_xn1.Text = pn_xn0.Text
        Draw_Pict1_Col_Ele()
    End Sub

    Private Sub Pn_xn0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn0.TextChanged

    End Sub

    Private Sub Pn_yn0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn0.Enter
        pn_yn0.SelectAll()
    End Sub

    Private Sub Pn_yn0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_yn0.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                pn_xn0.Focus()
            Case System.Windows.Forms.Keys.Down
                pn_p0.Focus()
            Case System.Windows.Forms.Keys.Enter
                pn_p0.Focus()
            Case System.Windows.Forms.Keys.Left
                If pn_yn0.SelectionStart = 0 Then pn_xn0.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same fill-if-blank rule for pn_yn1, followed by a redraw.
    ''' </summary>
    Private Sub Pn_yn0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn0.Leave
        If Len(Trim(pn_yn1.Text)) <= 0 Then pn_yn1.Text = pn_yn0.Text
        Draw_Pict1_Col_Ele()
    End Sub

    Private Sub Pn_yn0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn0.TextChanged

    End Sub

End Class
