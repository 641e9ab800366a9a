' Handles per-field keyboard navigation, focus hints and storing for the beam detail entry
' controls of this form, plus a check of the grid's current row. Most text fields follow the same
' cycle: Enter pads a blank box with four spaces and selects it, shows a hint in Label_Gir and
' calls Set_Color, and some also set master_nam before calling Set_List_master. KeyDown moves
' focus along a fixed chain of fields, and Leave trims the text and calls Put_Data. Several Leave
' handlers clear dependent fields when their parent symbol is blank, so those values are already
' empty when Put_Data runs. Data_Check stops at the first missing required cell and reports it in
' a message box.
Partial Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the grid row under the current cell. A row must be selected, and its cells in
    ''' columns 0, 1, 3, 4 and 5 must hold non-blank text; column 2 is not checked. Each failure
    ''' shows one information message and exits, so only the first problem is reported. Results go
    ''' to the shared smsg and ans fields, not to a return value.
    ''' </summary>
    Private Sub Data_Check()
        ' CurrentCellAddress.Y is -1 when the grid has no current cell, so this catches the case
        ' of no selection at all.
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The last row index (RowCount - 1) also counts as no selection. With a grid of 5 rows, Y
        ' = 4 is rejected and only rows 0 to 3 pass.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Trim runs before the length test, so a cell holding only spaces counts as empty, the
        ' same as an empty cell.
        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Column 2 is skipped between the checks on columns 1 and 3.
        If Len(Trim(DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Column 5 is the last required cell; passing it lets Data_Check finish without a message.
        If Len(Trim(DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes to Label_mes, unlike the text fields below, which all write their hint to Label_Gir.
    ''' </summary>
    Private Sub Combo_calc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Enter
        Label_mes.Text = "★省略時　自動計算"
    End Sub

    ''' <summary>
    ''' Left and Right are marked handled so the combo does not act on the arrows itself. Enter (13)
    ''' or Right (39) then moves focus on to Combo_hou, while Left is only swallowed and moves
    ''' nowhere.
    ''' </summary>
    Private Sub Combo_calc_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_calc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = 13 Then Combo_hou.Focus()
        If KeyCode = 39 Then Combo_hou.Focus()
    End Sub

    ''' <summary>
    ''' Every Leave handler in this file ends with Put_Data, so leaving any field passes the current
    ''' control values on.
    ''' </summary>
    Private Sub Combo_calc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.Leave
        Call Put_Data()
    End Sub

    Private Sub Combo_calc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_calc.TextChanged

    End Sub

    Private Sub Combo_hou_Enter(sender As Object, e As EventArgs) Handles Combo_hou.Enter
        Label_Gir.Text = "★拾い対称の梁の方向(X or Y 必須です）"
    End Sub

    ''' <summary>
    ''' Same arrow suppression as Combo_calc. Enter or Right goes to inam, the first text field of
    ''' the chain.
    ''' </summary>
    Private Sub Combo_hou_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hou.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = 13 Then inam.Focus()
        If KeyCode = 39 Then inam.Focus()
    End Sub

    Private Sub Combo_hou_Leave(sender As Object, e As EventArgs) Handles Combo_hou.Leave
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' A blank box gets four spaces before SelectAll, so the whole placeholder is highlighted and
    ''' the first keystroke replaces it. Inam_Leave trims it back to empty, so the spaces are not
    ''' kept. master_nam is assigned before Set_List_master runs.
    ''' </summary>
    Private Sub Inam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Enter
        If Len(Trim(inam.Text)) <= 0 Then inam.Text = "    "
        inam.SelectAll()
        Call Set_Color("i端")
        Label_Gir.Text = "★拾い対称の梁の左端の通り名、省略可(ﾒﾓです)"
        master_nam = "ｉ端通り名"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Key codes follow the Keys values: 35 End closes the form, 38 Up and 37 Left go to the
    ''' previous field, 40 Down and 13 Enter go to the next, and 39 Right goes on. Left and Right
    ''' move focus only when the caret sits at the start or end of the text, so otherwise the arrows
    ''' still move within the text. Exit Sub after Close stops the remaining tests from focusing
    ''' controls of a closing form.
    ''' </summary>
    Private Sub Inam_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles inam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then Combo_hou.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then jnam.Focus()
        If KeyCode = 39 Then
            ' SelectionStart equals the text length only when the caret is after the last
            ' character; for "X1" that is position 2.
            If inam.SelectionStart = Len(inam.Text) Then
                spn.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If inam.SelectionStart = 0 Then
                Combo_hou.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trimming here undoes the four-space padding from Inam_Enter and strips any spaces typed at
    ''' either end, before Put_Data runs.
    ''' </summary>
    Private Sub Inam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles inam.Leave
        inam.Text = Trim(inam.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Same pattern as Inam_Enter, with "j端" as the color key and its own master_nam value.
    ''' </summary>
    Private Sub Jnam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Enter
        If Len(Trim(jnam.Text)) <= 0 Then jnam.Text = "    "
        jnam.SelectAll()
        Call Set_Color("j端")
        Label_Gir.Text = "★拾い対称の梁の右端の通り名、省略可(ﾒﾓです)"
        master_nam = "ｊ端通り名"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left return to inam. Down, Enter, and Right at the end of the text go to spn.
    ''' </summary>
    Private Sub Jnam_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jnam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then inam.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then spn.Focus()
        If KeyCode = 39 Then
            If jnam.SelectionStart = Len(jnam.Text) Then
                spn.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If jnam.SelectionStart = 0 Then
                inam.Focus()
            End If
        End If
    End Sub

    Private Sub Jnam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jnam.Leave
        jnam.Text = Trim(jnam.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' There is no master_nam or Set_List_master call here, unlike inam and jnam; only the color
    ''' and the hint change.
    ''' </summary>
    Private Sub Spn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn.Enter
        If Len(Trim(spn.Text)) <= 0 Then spn.Text = "    "
        spn.SelectAll()
        Call Set_Color("スパン")
        Label_Gir.Text = "★拾い対称の梁の通り間の長さ、省略可(自動計算しないなら)"
    End Sub

    ''' <summary>
    ''' Enter and Down lead to cfuLu, while Right at the end of the text goes to jnam and Left at
    ''' the start goes to inam, so the arrow and Enter paths differ here.
    ''' </summary>
    Private Sub Spn_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then inam.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cfuLu.Focus()
        If KeyCode = 39 Then
            If spn.SelectionStart = Len(spn.Text) Then
                jnam.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If spn.SelectionStart = 0 Then
                inam.Focus()
            End If
        End If
    End Sub

    Private Sub Spn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn.Leave
        spn.Text = Trim(spn.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' gfu gets only a hint; this file gives it no padding, color or Put_Data handlers.
    ''' </summary>
    Private Sub Gfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu.Enter
        Label_Gir.Text = "★拾い対称の梁符号"
    End Sub

    ''' <summary>
    ''' master_nam carries this column symbol's name to Set_List_master. The hint says the symbol is
    ''' used to decide whether the beam is on the top floor.
    ''' </summary>
    Private Sub CfuLu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuLu.Enter
        If Len(Trim(cfuLu.Text)) <= 0 Then cfuLu.Text = "    "
        cfuLu.SelectAll()
        Call Set_Color("柱左上")
        Label_Gir.Text = "★左節点上部に取り付く柱符号　当該梁が最上階かどうかの判定に用います（梁上端定着に影響）"
        master_nam = "左上部柱"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Chain step between spn (before) and cfuRu (after), by arrows or Enter.
    ''' </summary>
    Private Sub CfuLu_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuLu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then spn.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cfuRu.Focus()
        If KeyCode = 39 Then
            If cfuLu.SelectionStart = Len(cfuLu.Text) Then
                cfuRu.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cfuLu.SelectionStart = 0 Then
                spn.Focus()
            End If
        End If
    End Sub

    Private Sub CfuLu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuLu.Leave
        cfuLu.Text = Trim(cfuLu.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Mirror of CfuLu_Enter for the right-hand node column, with its own color key and master_nam.
    ''' </summary>
    Private Sub CfuRu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuRu.Enter
        If Len(Trim(cfuRu.Text)) <= 0 Then cfuRu.Text = "    "
        cfuRu.SelectAll()
        Call Set_Color("柱右上")
        Label_Gir.Text = "★右節点上部に取り付く柱符号　当該梁が最上階かどうかの判定に用います（梁上端定着に影響）"
        master_nam = "右上部柱"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Moves on to glv, the beam level, after the two upper column symbols.
    ''' </summary>
    Private Sub CfuRu_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuRu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuLu.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then glv.Focus()
        If KeyCode = 39 Then
            If cfuRu.SelectionStart = Len(cfuRu.Text) Then
                glv.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cfuRu.SelectionStart = 0 Then
                cfuLu.Focus()
            End If
        End If
    End Sub

    Private Sub CfuRu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuRu.Leave
        cfuRu.Text = Trim(cfuRu.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Holds the beam top level. GlvL_Enter and GlvR_Enter copy this trimmed text as the default
    ''' level for the adjacent beams.
    ''' </summary>
    Private Sub Glv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv.Enter
        If Len(Trim(glv.Text)) <= 0 Then glv.Text = "    "
        glv.SelectAll()
        Call Set_Color("梁")
        Label_Gir.Text = "★拾い対称の梁の天端ﾚﾍﾞﾙ、基準(SL)からのﾚﾍﾞﾙ↑(+),↓(-)"
    End Sub

    ''' <summary>
    ''' Up and Left go back to cfuLu, not cfuRu.
    ''' </summary>
    Private Sub Glv_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glv.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuLu.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then gfuL.Focus()
        If KeyCode = 39 Then
            If glv.SelectionStart = Len(glv.Text) Then
                gfuL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If glv.SelectionStart = 0 Then
                cfuLu.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trimmed before Put_Data, so a blank entry is stored as an empty string rather than the
    ''' four-space placeholder.
    ''' </summary>
    Private Sub Glv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv.Leave
        glv.Text = Trim(glv.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' master_nam is assigned twice. Only the second value, for the left adjacent beam, is in place
    ''' when Set_List_master runs.
    ''' </summary>
    Private Sub GfuL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuL.Enter
        If Len(Trim(gfuL.Text)) <= 0 Then gfuL.Text = "    "
        gfuL.SelectAll()
        Call Set_Color("梁左")
        master_nam = "梁"
        Label_Gir.Text = "★当該梁の左側に連続する梁符号"
        master_nam = "左端梁"
        Call Set_List_master()
    End Sub

    Private Sub GfuL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfuL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then glv.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then glvL.Focus()
        If KeyCode = 39 Then
            If gfuL.SelectionStart = Len(gfuL.Text) Then
                glvL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If gfuL.SelectionStart = 0 Then
                glv.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank left beam symbol also clears glvL, so a level never stays behind without its beam.
    ''' The clearing happens before Put_Data.
    ''' </summary>
    Private Sub GfuL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuL.Leave
        If Len(Trim(gfuL.Text)) <= 0 Then
            glvL.Text = ""
        End If
        gfuL.Text = Trim(gfuL.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' When a left beam symbol exists but its level is empty, the current beam's level is copied
    ''' in. With glv "-50", gfuL "G2" and glvL blank, glvL becomes "-50". With no left beam, the box
    ''' just gets the four-space placeholder.
    ''' </summary>
    Private Sub GlvL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvL.Enter
        If Len(Trim(gfuL.Text)) > 0 Then
            If Len(Trim(glvL.Text)) <= 0 Then glvL.Text = Trim(glv.Text)
        End If
        If Len(Trim(glvL.Text)) <= 0 Then glvL.Text = "    "
        glvL.SelectAll()
        Call Set_Color("梁左")
        Label_Gir.Text = "★左側の梁の天端ﾚﾍﾞﾙ、基準(SL)からのﾚﾍﾞﾙ↑(+),↓(-)"
    End Sub

    ''' <summary>
    ''' Moves between gfuL (Up, Left) and gfuR (Down, Enter, Right).
    ''' </summary>
    Private Sub GlvL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glvL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then gfuL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then gfuR.Focus()
        If KeyCode = 39 Then
            If glvL.SelectionStart = Len(glvL.Text) Then
                gfuR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If glvL.SelectionStart = 0 Then
                gfuL.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enforces the same rule as GfuL_Leave from this side. Any level typed while gfuL is blank is
    ''' discarded; otherwise only surrounding spaces are removed.
    ''' </summary>
    Private Sub GlvL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvL.Leave
        If Len(Trim(gfuL.Text)) <= 0 Then
            glvL.Text = ""
        Else
            glvL.Text = Trim(glvL.Text)
        End If
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Right adjacent beam, with the same steps as GfuL_Enter but a single master_nam assignment.
    ''' </summary>
    Private Sub GfuR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuR.Enter
        If Len(Trim(gfuR.Text)) <= 0 Then gfuR.Text = "    "
        gfuR.SelectAll()
        Call Set_Color("梁右")
        Label_Gir.Text = "★当該梁の右側に連続する梁符号"
        master_nam = "右端梁"
        Call Set_List_master()
    End Sub

    Private Sub GfuR_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfuR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then glvL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then glvR.Focus()
        If KeyCode = 39 Then
            If gfuR.SelectionStart = Len(gfuR.Text) Then
                glvR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If gfuR.SelectionStart = 0 Then
                glvL.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears glvR when the right beam symbol is blank, mirroring GfuL_Leave.
    ''' </summary>
    Private Sub GfuR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfuR.Leave
        If Len(Trim(gfuR.Text)) <= 0 Then
            glvR.Text = ""
        End If
        gfuR.Text = Trim(gfuR.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Same default as GlvL_Enter: glv is copied into glvR only when gfuR holds a symbol and glvR
    ''' is blank.
    ''' </summary>
    Private Sub GlvR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvR.Enter
        If Len(Trim(gfuR.Text)) > 0 Then
            If Len(Trim(glvR.Text)) <= 0 Then glvR.Text = Trim(glv.Text)
        End If
        If Len(Trim(glvR.Text)) <= 0 Then glvR.Text = "    "
        glvR.SelectAll()
        Call Set_Color("梁右")
        Label_Gir.Text = "★右側の梁の天端ﾚﾍﾞﾙ、基準(SL)からのﾚﾍﾞﾙ↑(+),↓(-)"
    End Sub

    Private Sub GlvR_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glvR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then gfuR.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cfuLd.Focus()
        If KeyCode = 39 Then
            If glvR.SelectionStart = Len(glvR.Text) Then
                cfuLd.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If glvR.SelectionStart = 0 Then
                gfuR.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps glvR empty whenever gfuR is blank, and otherwise only trims it.
    ''' </summary>
    Private Sub GlvR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvR.Leave
        If Len(Trim(gfuR.Text)) <= 0 Then
            glvR.Text = ""
        Else
            glvR.Text = Trim(glvR.Text)
        End If
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Starts the left supporting member group; cyoL, croL and cwL below describe this member.
    ''' </summary>
    Private Sub CfuLd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuLd.Enter
        If Len(Trim(cfuLd.Text)) <= 0 Then cfuLd.Text = "    "
        cfuLd.SelectAll()
        Call Set_Color("柱左下")
        Label_Gir.Text = "★左節点を支持する部材符号。（柱・梁）"
        master_nam = "左節点梁柱"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left go back to glvL, not glvR.
    ''' </summary>
    Private Sub CfuLd_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuLd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then glvL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cyoL.Focus()
        If KeyCode = 39 Then
            If cfuLd.SelectionStart = Len(cfuLd.Text) Then
                cyoL.Focus()
            End If
        End If

        If KeyCode = 37 Then
            If cfuLd.SelectionStart = 0 Then
                glvL.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank supporting member clears its offset, rotation and width together, so details of a
    ''' removed member are not passed to Put_Data.
    ''' </summary>
    Private Sub CfuLd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuLd.Leave
        If Len(Trim(cfuLd.Text)) <= 0 Then
            cyoL.Text = ""
            croL.Text = ""
            cwL.Text = ""
        End If
        cfuLd.Text = Trim(cfuLd.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' The hint asks for the offset as the letters L, C and R combined with a relative distance in
    ''' mm.
    ''' </summary>
    Private Sub CyoL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Enter
        If Len(Trim(cyoL.Text)) <= 0 Then cyoL.Text = "    "
        cyoL.SelectAll()
        Call Set_Color("柱左下")
        Label_Gir.Text = "★左節点部材の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub

    Private Sub CyoL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuLd.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then croL.Focus()
        If KeyCode = 39 Then
            If cyoL.SelectionStart = Len(cyoL.Text) Then
                croL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cyoL.SelectionStart = 0 Then
                cfuLd.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uppercases the offset only when there is real content, so "l100" becomes "L100". The Trim
    ''' that follows turns an untouched four-space placeholder into an empty string.
    ''' </summary>
    Private Sub CyoL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoL.Leave
        If Len(Trim(cyoL.Text)) > 0 Then
            cyoL.Text = Trim(cyoL.Text.ToUpper)
        End If
        cyoL.Text = Trim(cyoL.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Per the hint, rotation is in 90 degree steps, counter-clockwise is positive, and the field
    ''' is left blank for columns.
    ''' </summary>
    Private Sub CroL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Enter
        If Len(Trim(croL.Text)) <= 0 Then croL.Text = "    "
        croL.SelectAll()
        Call Set_Color("柱左下")
        Label_Gir.Text = "★左節点部材の回転(柱の場合のみ未入力)　90°単位　反時計廻（正）"
    End Sub

    ''' <summary>
    ''' After the left rotation the chain jumps to cfuRd, so the left and right member groups are
    ''' entered one after the other and the widths come last.
    ''' </summary>
    Private Sub CroL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cyoL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cfuRd.Focus()
        If KeyCode = 39 Then
            If croL.SelectionStart = Len(croL.Text) Then
                cfuRd.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If croL.SelectionStart = 0 Then
                cyoL.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only trims; the text is stored as typed otherwise.
    ''' </summary>
    Private Sub CroL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles croL.Leave
        croL.Text = Trim(croL.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Right supporting member, the same as CfuLd_Enter but with its own color key and master_nam.
    ''' </summary>
    Private Sub CfuRd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuRd.Enter
        If Len(Trim(cfuRd.Text)) <= 0 Then cfuRd.Text = "    "
        cfuRd.SelectAll()
        Call Set_Color("柱右下")
        Label_Gir.Text = "★右節点を支持する部材符号。（柱・梁）"
        master_nam = "右節点梁柱"
        Call Set_List_master()
    End Sub

    ''' <summary>
    ''' Up and Left return to cfuLd.
    ''' </summary>
    Private Sub CfuRd_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfuRd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuLd.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cyoR.Focus()
        If KeyCode = 39 Then
            If cfuRd.SelectionStart = Len(cfuRd.Text) Then
                cyoR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cfuRd.SelectionStart = 0 Then
                cfuLd.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears cyoR, croR and cwR when cfuRd is blank, mirroring CfuLd_Leave.
    ''' </summary>
    Private Sub CfuRd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfuRd.Leave
        If Len(Trim(cfuRd.Text)) <= 0 Then
            cyoR.Text = ""
            croR.Text = ""
            cwR.Text = ""
        End If
        cfuRd.Text = Trim(cfuRd.Text)
        Call Put_Data()
    End Sub

    Private Sub CyoR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Enter
        If Len(Trim(cyoR.Text)) <= 0 Then cyoR.Text = "    "
        cyoR.SelectAll()
        Call Set_Color("柱右下")
        Label_Gir.Text = "★右節点部材の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、通り＝部材芯"
    End Sub

    Private Sub CyoR_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cyoR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuRd.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then croR.Focus()
        If KeyCode = 39 Then
            If cyoR.SelectionStart = Len(cyoR.Text) Then
                croR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cyoR.SelectionStart = 0 Then
                cfuRd.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same uppercasing and trimming as CyoL_Leave.
    ''' </summary>
    Private Sub CyoR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cyoR.Leave
        If Len(Trim(cyoR.Text)) > 0 Then
            cyoR.Text = Trim(cyoR.Text.ToUpper)
        End If
        cyoR.Text = Trim(cyoR.Text)
        Call Put_Data()
    End Sub

    Private Sub CroR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles croR.Enter
        If Len(Trim(croR.Text)) <= 0 Then croR.Text = "    "
        croR.SelectAll()
        Call Set_Color("柱右下")
        Label_Gir.Text = "★右節点部材の回転(柱の場合のみ未入力)　90°単位　反時計廻（正）"
    End Sub

    ''' <summary>
    ''' Leaves the right group for cwL, the first of the two width fields.
    ''' </summary>
    Private Sub CroR_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles croR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cyoR.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cwL.Focus()
        If KeyCode = 39 Then
            If croR.SelectionStart = Len(croR.Text) Then
                cwL.Focus()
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
    ''' Width of the left supporting member. CfuLd_Leave empties it when that member is removed.
    ''' </summary>
    Private Sub CwL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwL.Enter
        If Len(Trim(cwL.Text)) <= 0 Then cwL.Text = "    "
        cwL.SelectAll()
        Call Set_Color("柱左下")
        Label_Gir.Text = "★左節点部材の幅"
    End Sub

    ''' <summary>
    ''' Up and Left return to cfuLd rather than croR.
    ''' </summary>
    Private Sub CwL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cwL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cfuLd.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then cwR.Focus()
        If KeyCode = 39 Then
            If cwL.SelectionStart = Len(cwL.Text) Then
                cwR.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cwL.SelectionStart = 0 Then
                cfuLd.Focus()
            End If
        End If
    End Sub

    Private Sub CwL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwL.Leave
        cwL.Text = Trim(cwL.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Width of the right supporting member, cleared by CfuRd_Leave when cfuRd is blank.
    ''' </summary>
    Private Sub CwR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwR.Enter
        If Len(Trim(cwR.Text)) <= 0 Then cwR.Text = "    "
        cwR.SelectAll()
        Call Set_Color("柱右下")
        Label_Gir.Text = "★右節点部材の幅"
    End Sub

    ''' <summary>
    ''' Moves on to uch; Up and Left go back to cwL.
    ''' </summary>
    Private Sub CwR_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cwR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cwL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then uch.Focus()
        If KeyCode = 39 Then
            If cwR.SelectionStart = Len(cwR.Text) Then
                uch.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If cwR.SelectionStart = 0 Then
                cwL.Focus()
            End If
        End If
    End Sub

    Private Sub CwR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwR.Leave
        cwR.Text = Trim(cwR.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' The hint marks this clear span as required; the handler itself only pads, selects and sets
    ''' the color.
    ''' </summary>
    Private Sub Uch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch.Enter
        If Len(Trim(uch.Text)) <= 0 Then uch.Text = "    "
        uch.SelectAll()
        Call Set_Color("内法")
        Label_Gir.Text = "★拾い対称の梁の内法長さ、必須"
    End Sub

    ''' <summary>
    ''' Last field of the chain in this file. Enter, Down, or Right at the end of the text moves to
    ''' ffuL; Up and Left go back to cwL.
    ''' </summary>
    Private Sub Uch_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uch.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close() : Exit Sub
        If KeyCode = 38 Then cwL.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then ffuL.Focus()
        If KeyCode = 39 Then
            If uch.SelectionStart = Len(uch.Text) Then
                ffuL.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If uch.SelectionStart = 0 Then
                cwL.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims and calls Put_Data, as the other Leave handlers do.
    ''' </summary>
    Private Sub Uch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch.Leave
        uch.Text = Trim(uch.Text)
        Call Put_Data()
    End Sub

End Class
