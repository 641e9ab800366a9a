' Edit handlers for the X and Y reinforcement text boxes of the slab form, plus helpers that check
' the selected grid row and fill the form from lookup data. Each box uses the same three handlers.
' Enter clears master_Position, calls Set_Color and seeds or selects the text. KeyDown moves focus
' along a fixed chain of neighbouring boxes. Leave normalises the text and calls Put_Data, so the
' data is written every time focus leaves a box. Set_Slb_Ele and Set_Cig_Ele copy values from
' module-level arrays and fields into the form's controls.
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    'X軸距離
    Private Sub Hxti2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxti2.KeyDown
        ' KeyCode holds Windows virtual-key codes: 35 End, 38 Up, 40 Down, 13 Enter, 39 Right, 37
        ' Left. Shift is the modifier part of KeyData, moved down by integer division by &H10000.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            ' End closes the whole form from any of these boxes. It does not just leave the field,
            ' and Close runs before the navigation checks below.
            Me.Close()

        End If

        ' Up and Left step back to hxk2, while Down, Enter and Right step forward to hxtj2. Every
        ' box in this file repeats this pattern with its own neighbours.
        If KeyCode = 38 Then hxk2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hxtj2.Focus()
        End If
        If KeyCode = 39 Then
            ' Right leaves the box only when the caret is after the last character, so the arrow
            ' still moves inside the text. With "150" and the caret at 3 (= Len), focus moves to
            ' hxtj2; with the caret at 1 it stays.
            If hxti2.SelectionStart = Len(hxti2.Text) Then
                hxtj2.Focus()
            End If
        End If
        If KeyCode = 37 Then
            ' Left leaves only at position 0. After SelectAll the selection starts at 0, so a Left
            ' press right after entering jumps straight back.
            If hxti2.SelectionStart = 0 Then
                hxk2.Focus()
            End If
        End If
    End Sub
    Private Sub Hxti2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hxti2.Leave
        ' Non-blank input is upper-cased and trimmed, and the second Trim also covers blank input.
        ' Put_Data therefore always receives the normalised text.
        If Len(Trim(hxti2.Text)) > 0 Then hxti2.Text = Trim(hxti2.Text.ToUpper)
        hxti2.Text = Trim(hxti2.Text)

        ' Runs on every Leave, even when the text is unchanged, so each field is pushed as soon as
        ' focus moves on.
        Put_Data()
    End Sub
    '
    Private Sub Hxtj2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hxtj2.Enter
        ' Entering this box passes "X補強" to Set_Color; every later box in the file passes "Y補強".
        master_Position = ""
        Set_Color("X補強")
        ' A blank box is seeded with two full-width spaces and then fully selected, so the first
        ' typed character replaces them.
        If Len(Trim(hxtj2.Text)) <= 0 Then
            hxtj2.Text = "　　"
        End If
        hxtj2.SelectAll()
    End Sub
    Private Sub Hxtj2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxtj2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hxti2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Down, Enter and Right from the last X box cross over to hyn1, the first Y box.
            hyn1.Focus()
        End If
        If KeyCode = 39 Then
            If hxtj2.SelectionStart = Len(hxtj2.Text) Then
                hyn1.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hxtj2.SelectionStart = 0 Then
                hxti2.Focus()
            End If
        End If
    End Sub
    Private Sub Hxtj2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hxtj2.Leave
        If Len(Trim(hxtj2.Text)) > 0 Then hxtj2.Text = Trim(hxtj2.Text.ToUpper)
        hxtj2.Text = Trim(hxtj2.Text)

        Put_Data()
    End Sub
    ' Y軸距離
    Private Sub Hyn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyn1.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hyn1.Text)) <= 0 Then
            hyn1.Text = "　　"
        End If
        hyn1.SelectAll()
    End Sub

    Private Sub Hyn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        ' Backward moves from hyn1 go to hxn2, not to hxtj2, which leads forward into hyn1. The
        ' backward path does not mirror the forward one here.
        If KeyCode = 38 Then hxn2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hyk1.Focus()
        End If
        If KeyCode = 39 Then
            If hyn1.SelectionStart = Len(hyn1.Text) Then
                hyk1.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyn1.SelectionStart = 0 Then
                hxn2.Focus()
            End If
        End If
    End Sub

    Private Sub Hyn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyn1.Leave
        ' The hyn boxes are only trimmed. Unlike the ti/tj boxes, they are not upper-cased.
        hyn1.Text = Trim(hyn1.Text)
        Put_Data()
    End Sub
    '===============================================================
    '
    Private Sub Hyk1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyk1.Enter
        master_Position = ""
        Set_Color("Y補強")
        ' Any text of length 0 or 1 after Trim is replaced with "D", so the box always starts from
        ' a one-character prefix.
        If Len(Trim(hyk1.Text)) <= 1 Then
            hyk1.Text = "D"
        End If
        ' The selection runs from index 1 to the end, which keeps the leading "D" and selects the
        ' rest. With "D13", "13" is selected and typing replaces only the number. With the seeded
        ' "D", the selection is empty and the caret sits after the D.
        hyk1.SelectionStart = 1
        hyk1.SelectionLength = Len(hyk1.Text)
        hyk1.Focus()

    End Sub
    Private Sub Hyk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyn1.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hyti1.Focus()
        End If
        If KeyCode = 39 Then
            If hyk1.SelectionStart = Len(hyk1.Text) Then
                hyti1.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyk1.SelectionStart = 0 Then
                hyn1.Focus()
            End If
        End If
    End Sub
    Private Sub Hyk1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyk1.Leave
        ' A box left holding a single character, such as the untouched seed "D", is blanked. This
        ' stops the prefix alone from being passed to Put_Data as a value.
        If Len(Trim(hyk1.Text)) <= 1 Then
            hyk1.Text = ""
        End If
        Put_Data()
    End Sub
    '
    Private Sub Hyti1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyti1.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hyti1.Text)) <= 0 Then
            hyti1.Text = "　　"
        End If
        hyti1.SelectAll()
    End Sub
    Private Sub Hyti1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyti1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyk1.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hytj1.Focus()
        End If
        If KeyCode = 39 Then
            If hyti1.SelectionStart = Len(hyti1.Text) Then
                hytj1.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyti1.SelectionStart = 0 Then
                hyk1.Focus()
            End If
        End If
    End Sub
    Private Sub Hyti1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyti1.Leave
        If Len(Trim(hyti1.Text)) > 0 Then hyti1.Text = Trim(hyti1.Text.ToUpper)
        hyti1.Text = Trim(hyti1.Text)

        Put_Data()
    End Sub
    Private Sub Hytj1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hytj1.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hytj1.Text)) <= 0 Then
            hytj1.Text = "　　"
        End If
        hytj1.SelectAll()
    End Sub
    Private Sub Hytj1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hytj1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyti1.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Forward moves from hytj1 go to hyn2, which starts the second Y group (hyn2, hyk2,
            ' hyti2, hytj2).
            hyn2.Focus()
        End If
        If KeyCode = 39 Then
            If hytj1.SelectionStart = Len(hytj1.Text) Then
                hyn2.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hytj1.SelectionStart = 0 Then
                hyti1.Focus()
            End If
        End If
    End Sub
    Private Sub Hytj1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hytj1.Leave
        If Len(Trim(hytj1.Text)) > 0 Then hytj1.Text = Trim(hytj1.Text.ToUpper)
        hytj1.Text = Trim(hytj1.Text)

        Put_Data()
    End Sub
    '================================================================
    Private Sub Hyn2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyn2.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hyn2.Text)) <= 0 Then
            hyn2.Text = "　　"
        End If
        hyn2.SelectAll()
    End Sub


    Private Sub Hyn2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyn2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        ' Up and Left from hyn2 return to hyn1 rather than to hytj1, the box that leads into hyn2.
        If KeyCode = 38 Then hyn1.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hyk2.Focus()
        End If
        If KeyCode = 39 Then
            If hyn2.SelectionStart = Len(hyn2.Text) Then
                hyk2.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyn2.SelectionStart = 0 Then
                hyn1.Focus()
            End If
        End If
    End Sub


    Private Sub Hyn2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyn2.Leave
        hyn2.Text = Trim(hyn2.Text)
        Put_Data()
    End Sub
    '===============================================================
    '
    Private Sub Hyk2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyk2.Enter
        master_Position = ""
        Set_Color("Y補強")
        ' Same one-character "D" prefix rule as hyk1.
        If Len(Trim(hyk2.Text)) <= 1 Then
            hyk2.Text = "D"
        End If
        hyk2.SelectionStart = 1
        hyk2.SelectionLength = Len(hyk2.Text)
        hyk2.Focus()

    End Sub
    Private Sub Hyk2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyk2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyn2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hyti2.Focus()
        End If
        If KeyCode = 39 Then
            If hyk2.SelectionStart = Len(hyk2.Text) Then
                hyti2.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyk2.SelectionStart = 0 Then
                hyn2.Focus()
            End If
        End If
    End Sub
    Private Sub Hyk2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyk2.Leave
        ' As with hyk1, a lone prefix is cleared before Put_Data.
        If Len(Trim(hyk2.Text)) <= 1 Then
            hyk2.Text = ""
        End If
        Put_Data()
    End Sub
    '
    Private Sub Hyti2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyti2.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hyti2.Text)) <= 0 Then
            hyti2.Text = "　　"
        End If
        hyti2.SelectAll()
    End Sub
    Private Sub Hyti2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hyti2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyk2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            hytj2.Focus()
        End If
        If KeyCode = 39 Then
            If hyti2.SelectionStart = Len(hyti2.Text) Then
                hytj2.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hyti2.SelectionStart = 0 Then
                hyk2.Focus()
            End If
        End If
    End Sub
    Private Sub Hyti2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hyti2.Leave
        If Len(Trim(hyti2.Text)) > 0 Then hyti2.Text = Trim(hyti2.Text.ToUpper)
        hyti2.Text = Trim(hyti2.Text)

        Put_Data()
    End Sub
    Private Sub Hytj2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hytj2.Enter
        master_Position = ""
        Set_Color("Y補強")
        If Len(Trim(hytj2.Text)) <= 0 Then
            hytj2.Text = "　　"
        End If
        hytj2.SelectAll()
    End Sub
    Private Sub Hytj2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hytj2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'Reterns key was pressed.    
        If KeyCode = 35 Then
            Me.Close()

        End If

        If KeyCode = 38 Then hyti2.Focus()
        If KeyCode = 40 Or KeyCode = 13 Then
            ' The last Y box hands focus to sfu, which ends this chain.
            sfu.Focus()
        End If
        If KeyCode = 39 Then
            If hytj2.SelectionStart = Len(hytj2.Text) Then
                sfu.Focus()
            End If
        End If
        If KeyCode = 37 Then
            If hytj2.SelectionStart = 0 Then
                hyti2.Focus()
            End If
        End If
    End Sub
    Private Sub Hytj2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hytj2.Leave
        If Len(Trim(hytj2.Text)) > 0 Then hytj2.Text = Trim(hytj2.Text.ToUpper)
        hytj2.Text = Trim(hytj2.Text)

        Put_Data()
    End Sub
    'データチェック
    Private Sub Data_Check()
        ' Checks run in order and only the first failure is reported. Being a Sub, it returns no
        ' pass/fail value; the outcome appears only in the message box and the shared smsg/ans
        ' fields. Y < 0 means the grid has no current cell.
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The row at index RowCount - 1, the grid's last row, is treated as not holding data.
            ' Three rows give indices 0 and 1 as valid, while 2 is rejected.
            If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
                smsg = "ﾃﾞｰﾀが選択されていません"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Columns 0, 1, 3, 4 and 5 of the current row must be non-blank after Trim,
                ' checked in that order. Column 2 is not checked.
                If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    smsg = "区分No.が入力されていません"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                        smsg = "部材符号が入力されていません"
                        ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                            smsg = "層1が入力されていません"
                            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                                smsg = "層2が入力されていません"
                                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' The empty Else branch is reached only when every check has
                                ' passed.
                                If Len(Trim(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                                    smsg = "倍数が入力されていません"
                                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the slab data for the current grid row into the form, using the value in column 1 as
    ''' the key.
    ''' </summary>
    Private Sub Set_Slb_Ele()
        ' Needs a current row with Y >= 0, the same condition Data_Check tests first. Writing sfu
        ' before the lookup means the lookup uses the trimmed text shown in the box.
        sfu.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
        'コンクリートと補強筋の取得
        Slb_Ele_Get(sfu.Text)

        ' These fields are filled by the Slb_Ele_Get call just above, so that call must come first
        ' or the boxes show values from an earlier lookup.
        at1.Text = Slb_Rc_at0
        at2.Text = Slb_Rc_at1
        typ.Text = Slb_Rc_Koz

        ' Sources prefixed t go to the x boxes and sources prefixed c go to the y boxes. Within
        ' each, the u/d pair (top/bottom, per the existing comment) gets two k values and one p
        ' value.
        uxk1.Text = Slb_Bar_tuk0 'top
        uxk2.Text = Slb_Bar_tuk1
        uxp.Text = Slb_Bar_tup

        dxk1.Text = Slb_Bar_tdk0
        dxk2.Text = Slb_Bar_tdk1
        dxp.Text = Slb_Bar_tdp

        uyk1.Text = Slb_Bar_cuk0
        uyk2.Text = Slb_Bar_cuk1
        uyp.Text = Slb_Bar_cup

        dyk1.Text = Slb_Bar_cdk0
        dyk2.Text = Slb_Bar_cdk1
        dyp.Text = Slb_Bar_cdp
        '均等スパン片持で荷重指定があらたに追加 
        If InStr(1, typ.Text, "片持") <> 0 Then
            ' A default is applied only when typ contains "片持" and the combo is still blank, so an
            ' existing choice is never overwritten.
            If Len(Trim(Combo_wakD.Text)) <= 0 Then Combo_wakD.Text = "拾う"
        End If
    End Sub
    '============================================================================
    '========================== 地震 =============================================
    Private Sub Set_Cig_Ele()
        ' Looks up the code in cig and shows its matching name in cig_com.
        Dim zi As Int16
        ' The box is cleared first, so an unmatched code leaves cig_com empty rather than keeping
        ' a stale name.
        cig_com.Text = ""
        ' The loop runs from 0 to Cig_n inclusive, so Cig_fu and Cig_nm need at least Cig_n + 1
        ' entries. The first exact match wins, and Exit For stops the scan.
        For zi = 0 To Cig_n Step 1
            If cig.Text = Cig_fu(zi) Then
                cig_com.Text = Cig_nm(zi)
                Exit For
            End If
        Next
    End Sub
End Class
