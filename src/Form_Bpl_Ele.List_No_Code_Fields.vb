' Edits base-plate member definitions: each member code is one row in List_no and has its own temp
' file. Put_data saves the form's fields to that file. Bpl_Ele_Get loads shared variables for a
' code, which Set_Ele_Text copies into the controls. List_no_Up rewrites the code's summary row or
' appends one. Most handlers save the entry being left before loading another, because Put_data
' always works from whatever is in bfu at that moment. The shared fields List_no_Copy_fu,
' Master_Potision and Bui_Potision carry state between handlers.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the summary row for code fu: the code column, a description column, then the two
    ''' base-material sizes at width 18. The row is rewritten if fu is already listed; otherwise it
    ''' is appended. A blank fu does nothing.
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef tt As String, ByRef bx As String, ByRef by As String, ByRef nm1 As String, ByRef nm2 As String, ByRef bzx As String, ByRef bzy As String, ByRef In_mod As String)
        Dim curr As String
        Dim Texts, Values As String
        Dim i As Integer
        Texts = ""

        If Len(Trim(fu)) <= 0 Then Exit Sub
        curr = FixStr(fu, 10)

        ' The size text is built if any of thickness, width or depth is non-blank. For example,
        ' tt="9", bx="300", by="300" gives " 9x 300x 300" through RSet widths 2, 4 and 4, which is
        ' then fixed to 19.
        If Len(Trim(tt)) <= 0 And Len(Trim(bx)) <= 0 And Len(Trim(by)) <= 0 Then
        Else
            Texts = FixStr(RSet(tt, 2) & "x" & RSet(bx, 4) & "x" & RSet(by, 4), 19)
        End If

        ' A non-blank nm1 (callers pass Bpc_kom) replaces the plate-size text with nm1 plus nm2 at
        ' widths 12 and 6.
        If Len(Trim(nm1)) > 0 Then
            Texts = FixStr(nm1, 12) & Chr(32) & FixStr(nm2, 6)
        End If
        For i = 0 To List_no.Items.Count - 1

            If Len(Trim(List_no.Items(i))) > 0 Then
                If Len(Trim(List_no.Items(i))) > 0 Then
                    Values = Microsoft.VisualBasic.Left(List_no.Items(i), 10)
                Else
                    Values = List_no.Items(i)
                End If
                If Trim(Values) = Trim(fu) Then
                    ' An existing row is matched on its first 10 characters against fu. A matching
                    ' row is rewritten in place and selected.
                    List_no.Items(i) = curr & " " & Texts & " " & FixStr(bzx, 18) & " " & FixStr(bzy, 18)
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next
        ' No matching row was found. Every field except bfu is cleared before appending, so
        ' callers that loaded fields first must reload them afterwards (the paste handler does).
        Dim sa As Object
        sa = 0
        Clr_Text(sa)
        ' Items.Add returns the new index. Any mode other than "New" selects the appended row;
        ' every caller shown passes "".
        If In_mod = "New" Then
            List_no.Items.Add(curr & " " & Texts & " " & FixStr(bzx, 18) & " " & FixStr(bzy, 18))
        Else
            List_no.SelectedIndex = List_no.Items.Add(curr & " " & Texts & " " & FixStr(bzx, 18) & " " & FixStr(bzy, 18))
        End If
    End Sub

    ''' <summary>
    ''' Writes the current entry to its own temp file, one labelled record per line, and then calls
    ''' Connection_Data. A blank bfu writes nothing. The file is named from
    ''' Set_Ident_Code(bfu.Text), so it is whatever code bfu holds at the time of the call.
    ''' </summary>
    Private Sub Put_data(ByRef action As Object)
        Dim Filename, Yobi As String
        Dim Save_Str As String
        Dim FileNum As Integer
        If Len(Trim(bfu.Text)) <= 0 Then
            Exit Sub
        End If
        ' Each record starts with the trimmed code and the Ele_k separator, then a label, then the
        ' fields joined by Ele_k. For code "C1" the first line reads C1, Ele_k, 部材符号, Ele_k, C1.
        Yobi = Trim(bfu.Text) + Ele_k
        Save_Str = ""

        ' Fixed file number 11. OpenMode.Output replaces any earlier contents of this code's file.
        FileNum = 11
        Filename = Data_Dir + "\Temp\Bpl_Ele_" + Set_Ident_Code(bfu.Text) + ".tmp"
        FileOpen(FileNum, Filename, OpenMode.Output)

        Save_Str = Yobi + "部材符号" + Ele_k + Trim(bfu.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "母材" + Ele_k + Trim(col_fugou.Text) + Ele_k +
        Trim(bzx0.Text) + Ele_k + Trim(bzy0.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "BPL" + Ele_k + Trim(Combo_bpl_syu.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "既製品" + Ele_k + Trim(Bpc_kom.Text) + Ele_k +
            Trim(Bpc_te1.Text) + Ele_k + Trim(Bpc_te2.Text) + Ele_k +
            Trim(Bpc_atu.Text) + Ele_k + Trim(Bpc_wei.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "BPLｻｲｽﾞ" + Ele_k + Trim(bpl_t.Text) + Ele_k +
        Trim(bpl_bx.Text) + Ele_k + Trim(bpl_by.Text) + Ele_k +
        Trim(bpl_zai.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "ｱﾝｶｰﾎﾞﾙﾄ" + Ele_k + Trim(ank_kei.Text) + Ele_k +
        Trim(ank_l.Text) + Ele_k + Trim(ank_n.Text) + Ele_k +
        Trim(ank_zai.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "ｱﾝｶｰPL" + Ele_k + Trim(ap_t.Text) + Ele_k +
        Trim(ap_bx.Text) + Ele_k + Trim(ap_by.Text) + Ele_k +
        Trim(ap_zai.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "RibPL0" + Ele_k + Trim(rib_t0.Text) + Ele_k +
        Trim(rib_b0.Text) + Ele_k + Trim(rib_h0.Text) + Ele_k +
        Trim(rib_zai0.Text) + Ele_k + Trim(rib_n0.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "RibPL1" + Ele_k + Trim(rib_t1.Text) + Ele_k +
        Trim(rib_b1.Text) + Ele_k + Trim(rib_h1.Text) + Ele_k +
        Trim(rib_zai1.Text) + Ele_k + Trim(rib_n1.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "ｽﾀｯﾄﾞ" + Ele_k + Trim(std_nam.Text) + Ele_k +
        Trim(std_h.Text) + Ele_k + Trim(std_n.Text)
        PrintLine(FileNum, Save_Str)

        Save_Str = Yobi + "BPLﾓﾙﾀﾙ" + Ele_k + Trim(bpl_moru.Text)
        PrintLine(FileNum, Save_Str)

        FileClose(FileNum)
        Call Connection_Data()
    End Sub

    ''' <summary>
    ''' Empties every input control. bfu is cleared only when Flg is 1: a value of 0 keeps the code,
    ''' and 1 is used after a delete.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)
        If Flg = 1 Then
            bfu.Text = ""
        End If
        Copy_fu.Text = ""
        col_fugou.Text = ""
        bzx0.Text = ""
        bzy0.Text = ""
        Combo_bpl_syu.Text = ""
        Bpc_kom.Text = ""
        Bpc_te1.Text = ""
        Bpc_te2.Text = ""
        Bpc_atu.Text = ""
        Bpc_wei.Text = ""
        bpl_t.Text = ""
        bpl_bx.Text = ""
        bpl_by.Text = ""
        bpl_zai.Text = ""
        ank_kei.Text = ""
        ank_l.Text = ""
        ank_n.Text = ""
        ank_zai.Text = ""
        ap_t.Text = ""
        ap_bx.Text = ""
        ap_by.Text = ""
        ap_zai.Text = ""
        rib_t0.Text = ""
        rib_b0.Text = ""
        rib_h0.Text = ""
        rib_zai0.Text = ""
        rib_n0.Text = ""
        rib_t1.Text = ""
        rib_b1.Text = ""
        rib_h1.Text = ""
        rib_zai1.Text = ""
        rib_n1.Text = ""
        std_nam.Text = ""
        std_h.Text = ""
        std_n.Text = ""
        bpl_moru.Text = ""
    End Sub
    ''' <summary>
    ''' Clears the form, then copies the shared Bpl_* variables filled by Bpl_Ele_Get into the
    ''' controls. bzx0 and bzy0 are not set here.
    ''' </summary>
    Private Sub Set_Ele_Text()
        Dim sa As Object

        sa = 0
        Call Clr_Text(sa)

        Combo_bpl_syu.Text = Bpl_syu
        Bpc_kom.Text = Bpl_kisei_kom
        Bpc_te1.Text = Bpl_kisei_te1
        Bpc_te2.Text = Bpl_kisei_te2
        Bpc_atu.Text = Bpl_kisei_atu
        Bpc_wei.Text = Bpl_kisei_wei
        bpl_t.Text = Bpl_PL_t
        bpl_bx.Text = Bpl_PL_x
        bpl_by.Text = Bpl_PL_y
        bpl_zai.Text = Bpl_PL_zai
        ank_kei.Text = Bpl_ank_kei
        ank_l.Text = Bpl_ank_l
        ank_n.Text = Bpl_ank_n
        ank_zai.Text = Bpl_ank_zai
        ap_t.Text = Bpl_apl_t
        ap_bx.Text = Bpl_apl_x
        ap_by.Text = Bpl_apl_y
        ap_zai.Text = Bpl_apl_zai
        rib_t0.Text = Bpl_rib_plt0
        rib_b0.Text = Bpl_rib_pw0
        rib_h0.Text = Bpl_rib_ph0
        rib_zai0.Text = Bpl_rib_zai0
        rib_n0.Text = Bpl_rib_n0
        rib_t1.Text = Bpl_rib_plt1
        rib_b1.Text = Bpl_rib_pw1
        rib_h1.Text = Bpl_rib_ph1
        rib_zai1.Text = Bpl_rib_zai1
        rib_n1.Text = Bpl_rib_n1
        std_nam.Text = Bpl_std_nam
        std_h.Text = Bpl_std_h
        std_n.Text = Bpl_std_n
        bpl_moru.Text = Bpl_morutaru
        ' Assigning col_fugou.Text raises TextChanged when the value changes. That handler fills
        ' bzx0 and bzy0 from the column data and rewrites the list row.
        col_fugou.Text = Bpl_Cfu

    End Sub

    Private Sub List_no_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_no.Click

        ' Saves the entry still shown under the old code before bfu is replaced with the clicked
        ' row's code.
        If Len(Trim(bfu.Text)) > 0 Then
            Dim sa As Object
            sa = 0
            Call Put_data(sa)
        End If

        If List_no.SelectedIndex < 0 Then Exit Sub
        ' The code is the first 10 characters of the row, trimmed, matching the width List_no_Up
        ' writes.
        bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))

        '部材符号入力＞＞変数セット
        Call Bpl_Ele_Get(bfu.Text)
        '変数＞＞フォームセット
        Call Set_Ele_Text()
    End Sub

    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim sa As Object
        Dim curr, strs As String
        ' KeyDown runs before the ListBox moves its selection, so the row the arrow will move to
        ' is loaded here. As in the click handler, the current entry is saved first.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            If List_no.SelectedIndex > 0 Then
                Call Put_data(0)
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                Call Bpl_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                Call Put_data(0)
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                Call Bpl_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the context menu at the cursor on a right-button release.
    ''' </summary>
    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        Dim idx As Short
        Dim iip As Short
        Dim mp As System.Drawing.Point
        ' MouseButtons.Right is &H200000, so integer division by &H100000 yields 2 for the right
        ' button.
        idx = CShort(eventArgs.Button \ &H100000)
        iip = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        If idx = 2 Then
            mp = MousePosition
            ContextMenuStrip1.Show(mp)
        End If
    End Sub

    ''' <summary>
    ''' Remembers the selected row's code in the shared List_no_Copy_fu for a later paste; nothing
    ''' is read from disk here.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If List_no.SelectedIndex < 0 Then Exit Sub
        List_no_Copy_fu = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))
    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim i As VB.MsgBoxResult
        Dim message As String
        Dim taitl As String
        Dim curr As String
        taitl = "部材定義"
        ' A paste with nothing copied shows a notice and stops.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            message = "コピー元が指定されていません。"
            i = MessageBox.Show(message, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        message = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
        i = MessageBox.Show(message, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Loads the copied code's values into the form while bfu keeps the current code.
        ' List_no_Up therefore files the row under the current code. Set_Ele_Text runs again to
        ' restore fields that List_no_Up clears when the current code was not yet listed. The
        ' pasted values are not written to a file here. Cancel falls through and does nothing,
        ' like No.
        If i = MsgBoxResult.Yes Then
            Call Bpl_Ele_Get(List_no_Copy_fu)
            Call Set_Ele_Text()
            Call List_no_Up(bfu.Text, bpl_t.Text, bpl_bx.Text, bpl_by.Text, Bpc_kom.Text, Bpc_te1.Text, bzx0.Text, bzy0.Text, "")
            Call Set_Ele_Text()
        ElseIf i = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim i As VB.MsgBoxResult
        Dim message As String
        Dim taitl As String
        Dim curr As String
        Dim dat As String
        taitl = "部材定義"
        If List_no.SelectedIndex < 0 Then Exit Sub
        curr = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))
        If Len(Trim(curr)) <= 0 Then
            message = "削除符号が指定されていません。"
            i = MessageBox.Show(message, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        message = "< " & curr & " >を削除します。よろしいですか？"
        i = MessageBox.Show(message, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Builds the same temp-file path Put_data writes. Dir returns an empty string when the
        ' file is absent, so Kill runs only on an existing file.
        If i = MsgBoxResult.Yes Then
            dat = Data_Dir & "\Temp\Bpl_Ele_" & Set_Ident_Code(curr) & ".tmp"
            If Len(Dir(dat)) > 0 Then
                Kill(dat)
            End If
            List_no.Items.RemoveAt(List_no.SelectedIndex)
            ' Connection_Data runs after the row is removed. Clr_Text(1) then clears the code as
            ' well, so a later save cannot recreate the deleted entry.
            Call Connection_Data()
            Dim sa As Object
            sa = 1
            Call Clr_Text(sa)
        ElseIf i = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' Entering the code box saves the entry currently shown before the user can change its code.
    ''' </summary>
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Dim sa As Object
            sa = 0
            Call Put_data(sa)
        End If
        '全選択
        bfu.SelectAll()

    End Sub

    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' End closes the form from this box. Down or Return moves on to Copy_fu.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            Copy_fu.Focus()
        End If

    End Sub

    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        Dim curr As String
        If Len(Trim(bfu.Text)) <= 0 Then
            Exit Sub
        End If
        ' Codes longer than 10 characters are refused with a message and nothing is loaded. List
        ' rows and lookups use only a 10-character code column.
        If Len(Trim(bfu.Text)) > 10 Then
            Dim sa As Object
            Dim sa1 As Object
            sa = "半角10文字を超えています"
            sa1 = "区分入力"

            Call Msg_Box(sa, sa1)
            Exit Sub
        End If

        '部材符号入力＞＞変数セット
        Call Bpl_Ele_Get(bfu.Text)
        '変数＞＞フォームセット
        Call Set_Ele_Text()

        Call List_no_Up(bfu.Text, bpl_t.Text, bpl_bx.Text, bpl_by.Text, Bpc_kom.Text, Bpc_te1.Text, bzx0.Text, bzy0.Text, "")
    End Sub

    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        '全選択
        Copy_fu.SelectAll()
    End Sub

    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            col_fugou.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Copy_fu.SelectionStart = 0 Then
                bfu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the values of the code typed in Copy_fu, but the list row is keyed on bfu. The current
    ''' code therefore takes over the other entry's values, and they are saved on a later leave.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) <= 0 Then
            Exit Sub
        End If
        '部材符号入力＞＞変数セット
        Call Bpl_Ele_Get(Copy_fu.Text)
        '変数＞＞フォームセット
        Call Set_Ele_Text()

        Call List_no_Up(bfu.Text, bpl_t.Text, bpl_bx.Text, bpl_by.Text, Bpc_kom.Text, Bpc_te1.Text, bzx0.Text, bzy0.Text, "")
    End Sub


    Private Sub Col_fugou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles col_fugou.Enter
        Dim i As Object

        ' An empty column code is replaced with four spaces before SelectAll.
        If Len(Trim(col_fugou.Text)) <= 0 Then
            col_fugou.Text = "    "
        End If
        '全選択
        col_fugou.SelectAll()

        ' The two shared position strings are set to the column-list value before
        ' Set_ListBox_Master fills the selection list. Combo_Bpl_syu_Enter sets them to empty
        ' instead.
        Master_Potision = "柱リスト"
        Bui_Potision = "柱リスト"
        'コンボボックスにデータセット
        Call Set_ListBox_Master()
    End Sub

    Private Sub Col_fugou_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles col_fugou.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Home, Up, and Left at caret position 0 all return to bfu. End closes the form; Down or
        ' Return moves on to the plate-type combo.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            Combo_bpl_syu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            If col_fugou.SelectionStart = 0 Then
                bfu.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims the column code, then saves the whole entry. Trimming raises TextChanged again when it
    ''' removes spaces.
    ''' </summary>
    Private Sub Col_fugou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles col_fugou.Leave
        Dim i As Object
        col_fugou.Text = Trim(col_fugou.Text)
        i = 0
        Call Put_data(i)
    End Sub

    ''' <summary>
    ''' Runs on every change to the column code, including changes made by Clr_Text and
    ''' Set_Ele_Text. It looks the code up with Col_Ele_Get and shows element 0 of Col_Ste_kzx and
    ''' Col_Ste_kzy as the base-material sizes. It then refreshes bfu's row with those sizes.
    ''' </summary>
    Private Sub Col_fugou_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles col_fugou.TextChanged
        bzx0.Text = ""
        bzy0.Text = ""
        Dim InputLines As Short = 15
        Dim data(InputLines) As Object

        '親符号入力＞＞母材選択＞変数セット
        Call Col_Ele_Get(Trim(col_fugou.Text), "", "")

        bzx0.Text = Col_Ste_kzx(0)
        bzy0.Text = Col_Ste_kzy(0)
        Call List_no_Up(bfu.Text, bpl_t.Text, bpl_bx.Text, bpl_by.Text, Bpc_kom.Text, Bpc_te1.Text, bzx0.Text, bzy0.Text, "")
    End Sub
    ''' <summary>
    ''' Clears the shared position strings so Set_ListBox_Master fills the list for the plate-type
    ''' combo rather than the column list.
    ''' </summary>
    Private Sub Combo_Bpl_syu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_bpl_syu.Enter
        Master_Potision = ""
        Bui_Potision = ""
        Call Set_ListBox_Master()
    End Sub

    Private Sub Combo_Bpl_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_bpl_syu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' Left and Right are marked handled so the combo does not act on them. The checks below
        ' reuse them to move between fields.
        If ((eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Or (eventArgs.KeyCode = System.Windows.Forms.Keys.Right)) Then
            eventArgs.Handled = True
        End If

        If KeyCode = System.Windows.Forms.Keys.Return Then
            Bpc_kom.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            Bpc_kom.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            col_fugou.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Leaving the plate-type combo saves the entry under the current bfu code.
    ''' </summary>
    Private Sub Combo_Bpl_syu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_bpl_syu.Leave
        Dim sa As Object
        sa = 0
        Call Put_data(sa)
    End Sub

End Class
