' Handles keyboard entry for the beam and wall text boxes on Form_RcKobetu_Col: each box has an
' Enter handler that prepares its text and prompt, a KeyDown handler that moves focus, and a Leave
' handler that trims the text and saves through Put_Data. Focus follows a fixed chain: gu_fu_U,
' gu_lv_U, gu_fu_D and gu_lv_D, then the eight gd_ boxes (left, right, far, near, symbol before
' level), then wfu0, wat0, whh0, wme0 and the same four for rows 1 and 2 up to whh2. Down, Enter,
' or Right at the end of the text step forward; Up, or Left at position 0, step back. Level boxes
' share two remembered values, wk_gu_Lvl for the upper floor and wk_gd_Lvl for the lower, which
' Leave writes and Enter offers. Symbol boxes set master_nam and master_pos before calling
' Set_List_master, and those fields keep that box's values until another symbol box is entered.
Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    'リスト作成用変数

#Region "上階のレベル入力時                                       ADD 03/03/06"

    '----------------------------------------------------------------------
    '　機能：上階のレベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gu_lv_U_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_lv_U.Enter


        ' When gu_lv_U gets focus, the level is tied to its beam symbol in gu_fu_U. If that symbol
        ' is blank (empty or only spaces), the level is wiped, even if it held a value. Otherwise
        ' an empty level is pre-filled from wk_gu_Lvl, which Gu_lv_U_Leave and Gu_lv_D_Leave set
        ' to the last non-blank upper-floor level. Example: gu_lv_D was left as "+50", gu_fu_U
        ' holds a symbol and gu_lv_U is empty, so gu_lv_U shows "+50". A level that is already
        ' present is never replaced.
        If Len(Trim(gu_fu_U.Text)) <= 0 Then
            ' Clearing here means a level whose symbol was removed is saved as empty when this box
            ' loses focus.
            gu_lv_U.Text = ""
        ElseIf Len(Trim(wk_gu_Lvl)) > 0 And Len(Trim(gu_lv_U.Text)) <= 0 Then
            gu_lv_U.Text = wk_gu_Lvl
        End If


        ' A blank box gets four spaces so that SelectAll has something to highlight and the first
        ' keystroke overwrites it. Leave trims this back to an empty string before Put_Data runs.
        ' The test uses Trim, so text made only of spaces counts as empty.
        If Len(Trim(gu_lv_U.Text)) <= 0 Then
            gu_lv_U.Text = "    "
        End If

        ' Selecting everything makes typing replace the current value instead of adding to it,
        ' whether that value is the placeholder, the carried-over level or an earlier entry. It
        ' also puts SelectionStart at 0, so a first Left press jumps straight back to gu_fu_U.
        gu_lv_U.SelectAll()

        ' Passes the upper far-beam key. The symbol and level boxes of one beam pass the same key
        ' (the near pair uses "上前梁", the lower boxes their own keys), so both boxes of a beam get
        ' the same Label_Color_Set call.
        Call Label_Color_Set("上奥梁")

        ' The prompt reads "top-of-beam level of the beam joined at the far side on the upper
        ' floor".
        Label_Col.Text = "★上階の奥に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：上階のレベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gu_lv_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_lv_U.KeyDown

        ' KeyCode holds the key alone, with the modifier bits masked off, so the comparisons below
        ' match an arrow key whether or not Shift, Ctrl or Alt is held.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 shifts the modifier flags down. Shift gives 1, Control 2 and
        ' Alt 4, so Shift+Up (KeyData &H10026) gives 1, and all three together give 7, which fits
        ' a Short.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box. This is a separate If, and End matches none of the
        ' navigation branches below, so nothing else runs for that key.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gu_fu_U.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left leaves the box only when the caret is already at position 0, so inside the text
            ' the arrow still moves the caret. Up leaves in every case. Both go back to gu_fu_U,
            ' this level's own symbol box.
            If gu_lv_U.SelectionStart = 0 Then
                Call gu_fu_U.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gu_fu_D.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right moves on only when the caret is at the end of the text. Example: in "+50" the
            ' caret must be at 3. On a freshly selected placeholder, SelectionStart is 0 and Len
            ' is 4, so Right stays put. When it does move, it goes to gu_fu_D, the same target as
            ' Down and Enter.
            If gu_lv_U.SelectionStart = Len(gu_lv_U.Text) Then
                Call gu_fu_D.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：上階のレベル終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gu_lv_U_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_lv_U.Leave


        ' Trim strips the four-space placeholder that Enter may have added, so an untouched box is
        ' stored as an empty string.
        gu_lv_U.Text = Trim(gu_lv_U.Text)
        ' Only a non-blank level is remembered. Leaving the box empty does not erase wk_gu_Lvl, so
        ' the next upper-floor level box with a symbol still gets the last real value.
        If Len(Trim(gu_lv_U.Text)) > 0 Then
            ' The value is stored already trimmed, so a later Enter copies it exactly as Put_Data
            ' saw it.
            wk_gu_Lvl = gu_lv_U.Text
        End If

        ' Put_Data runs after the text is trimmed and after wk_gu_Lvl is updated, so it sees the
        ' final value. Every Leave handler in this file ends the same way.
        Call Put_Data()

    End Sub


#End Region
#Region "上階の手前符号入力時                                             02/06/07"

    '----------------------------------------------------------------------
    '　機能：上階の手前符号入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gu_fu_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_fu_D.Enter
        ' Symbol boxes have no carried-over value. A blank one only gets the placeholder, so any
        ' symbol must be typed or taken from the list that Set_List_master prepares.
        If Len(Trim(gu_fu_D.Text)) <= 0 Then
            gu_fu_D.Text = "    "
        End If

        ' Whole-text selection lets a new symbol overwrite the placeholder or the old symbol in
        ' one go.
        gu_fu_D.SelectAll()

        ' Uses the upper near-beam key, the same one Gu_lv_D_Enter passes for this beam's level.
        Call Label_Color_Set("上前梁")

        ' The prompt reads "symbol of the beam joined at the near side on the upper floor".
        Label_Col.Text = "★上階の手前に接続する梁符号"

        ' Set_List_master takes no arguments, so master_nam (beam category) and master_pos (upper
        ' near position) must be assigned before the call. Level boxes do not reset them, so the
        ' values stay in place while focus moves on to gu_lv_D.
        master_nam = "梁"
        master_pos = "上前梁"
        ' Called last, after the position fields are set, so the list is built for this box.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：上階の手前符号入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gu_fu_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_fu_D.KeyDown

        ' Same key decoding as the other handlers: the bare key for the branches, and the modifier
        ' flags divided down to 1, 2 or 4.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form whatever the caret position or box contents.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gu_fu_U.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Going back from gu_fu_D skips gu_lv_U and lands on gu_fu_U, the previous symbol box.
            ' Every symbol box in this file moves back to the prior symbol box in this way.
            If gu_fu_D.SelectionStart = 0 Then
                Call gu_fu_U.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gu_lv_D.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the symbol text, Right goes to gu_lv_D, the level paired with this
            ' symbol, just as Down and Enter do.
            If gu_fu_D.SelectionStart = Len(gu_fu_D.Text) Then
                Call gu_lv_D.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：上階の手前符号入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gu_fu_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_fu_D.Leave
        ' Trimming before Put_Data means a placeholder-only symbol is saved as empty.
        ' Gu_lv_D_Enter then treats the beam as absent and clears its level.
        gu_fu_D.Text = Trim(gu_fu_D.Text)
        ' The symbol is saved at once, so a beam removed here is empty in the stored data even if
        ' focus never reaches gu_lv_D.
        Call Put_Data()
    End Sub

#End Region
#Region "上階の手前レベル入力時                                           02/06/07"

    '----------------------------------------------------------------------
    '　機能：上階の手前レベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gu_lv_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_lv_D.Enter
        ' Same rule as the upper far level, but keyed on gu_fu_D. Example: gu_lv_D holds "+50" but
        ' gu_fu_D was emptied, so the level is set to "" and then shown as the placeholder. Only
        ' when gu_fu_D has text and gu_lv_D is empty is wk_gu_Lvl copied in.
        If Len(Trim(gu_fu_D.Text)) <= 0 Then
            gu_lv_D.Text = ""
        ElseIf Len(Trim(wk_gu_Lvl)) > 0 And Len(Trim(gu_lv_D.Text)) <= 0 Then
            gu_lv_D.Text = wk_gu_Lvl
        End If

        ' Checked after the carry-over, so the placeholder appears only when neither the user nor
        ' wk_gu_Lvl supplied a value.
        If Len(Trim(gu_lv_D.Text)) <= 0 Then
            gu_lv_D.Text = "    "
        End If
        ' SelectAll puts the caret at 0, so a first Left press returns straight to gu_fu_D.
        gu_lv_D.SelectAll()

        ' Same upper near key as Gu_fu_D_Enter, so both boxes of this beam get the same
        ' Label_Color_Set call.
        Call Label_Color_Set("上前梁")

        ' The prompt reads "top-of-beam level of the beam joined at the near side on the upper
        ' floor".
        Label_Col.Text = "★上階の手前に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：上階の手前レベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gu_lv_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_lv_D.KeyDown

        ' The bare key code drives the branches below; the modifier bits are dropped by the mask.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Example of the modifier formula: Ctrl+Down gives KeyData &H20028, and &H20028 \ &H10000
        ' = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form directly; no navigation branch matches it.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gu_fu_D.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left with the caret at 0, like Up, returns to gu_fu_D, this level's own symbol box.
            If gu_lv_D.SelectionStart = 0 Then
                Call gu_fu_D.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_fu_L.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the text, Right crosses from the upper floor to the lower floor's
            ' first box, gd_fu_L, the same target as Down and Enter.
            If gu_lv_D.SelectionStart = Len(gu_lv_D.Text) Then
                Call gd_fu_L.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：上階の手前レベル入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gu_lv_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gu_lv_D.Leave
        ' Trimming removes the placeholder and any padding around a typed level before it is
        ' remembered or saved.
        gu_lv_D.Text = Trim(gu_lv_D.Text)
        ' A non-empty near level becomes the new wk_gu_Lvl, so it will pre-fill gu_lv_U the next
        ' time that box is entered blank with a symbol present.
        If Len(Trim(gu_lv_D.Text)) > 0 Then
            wk_gu_Lvl = gu_lv_D.Text
        End If
        ' Saves after wk_gu_Lvl is updated, matching the order in Gu_lv_U_Leave.
        Call Put_Data()
    End Sub
#End Region
#Region "下階の左符号入力時                                               02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の左符号入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_L_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_L.Enter
        ' Lower-floor symbol boxes follow the same pattern as the upper ones: a placeholder if
        ' blank, no carried-over value.
        If Len(Trim(gd_fu_L.Text)) <= 0 Then
            gd_fu_L.Text = "    "
        End If

        ' Whole selection lets the user type over the placeholder or the old symbol at once.
        gd_fu_L.SelectAll()

        ' The lower left-beam key, shared with Gd_lv_L_Enter.
        Call Label_Color_Set("下左梁")

        ' The prompt reads "symbol of the beam joined at the left side on the lower floor".
        Label_Col.Text = "★下階の左に接続する梁符号"

        ' Both fields are set before Set_List_master, which reads context only through shared
        ' state. Here the category is beam and the position is lower left.
        master_nam = "梁"
        master_pos = "下左梁"
        ' The list is rebuilt for the lower left beam each time this box is entered.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の左符号入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_fu_L.KeyDown

        ' Key decoding is the same as in every handler in this file.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form regardless of the other keys' meaning here.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gu_fu_D.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            ' Going back from the first lower-floor box crosses up to gu_fu_D, the previous symbol
            ' box, skipping gu_lv_D.
            If gd_fu_L.SelectionStart = 0 Then
                Call gu_fu_D.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_lv_L.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to gd_lv_L, this symbol's level, like Down and
            ' Enter.
            If gd_fu_L.SelectionStart = Len(gd_fu_L.Text) Then
                Call gd_lv_L.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の左符号入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_fu_L_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_L.Leave
        ' A placeholder-only symbol is saved as empty. Gd_lv_L_Enter will then clear the left
        ' level.
        gd_fu_L.Text = Trim(gd_fu_L.Text)
        ' The symbol is stored immediately, before focus lands anywhere else.
        Call Put_Data()
    End Sub

#End Region
#Region "下階の左レベル入力時                                             02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の左レベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_L_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_L.Enter
        ' Lower-floor levels use wk_gd_Lvl, kept apart from wk_gu_Lvl, so a level typed on the
        ' upper floor is never offered here. Example: gd_lv_R was left as "-30", gd_fu_L has a
        ' symbol and gd_lv_L is empty, so gd_lv_L shows "-30". If gd_fu_L is blank, gd_lv_L is
        ' cleared instead.
        If Len(Trim(gd_fu_L.Text)) <= 0 Then
            gd_lv_L.Text = ""
        ElseIf Len(Trim(wk_gd_Lvl)) > 0 And Len(Trim(gd_lv_L.Text)) <= 0 Then
            gd_lv_L.Text = wk_gd_Lvl
        End If

        ' Runs after the carry-over, so the placeholder appears only if the box is still blank.
        If Len(Trim(gd_lv_L.Text)) <= 0 Then
            gd_lv_L.Text = "    "
        End If

        ' The selection lets a typed level replace the carried-over value without deleting it
        ' first.
        gd_lv_L.SelectAll()

        ' Same lower left key as the symbol box of this beam.
        Call Label_Color_Set("下左梁")

        ' The prompt reads "top-of-beam level of the beam joined at the left side on the lower
        ' floor".
        Label_Col.Text = "★下階の左に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の左レベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_lv_L.KeyDown

        ' Only the bare key matters for navigation; Shift and similar keys do not change the
        ' target.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier value can be 0 to 7 (Shift 1, Ctrl 2, Alt 4, summed), always within Short
        ' range.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form at once from this level box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_L.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to gd_fu_L, the symbol box this level belongs
            ' to.
            If gd_lv_L.SelectionStart = 0 Then
                Call gd_fu_L.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_fu_R.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the text, Right goes on to gd_fu_R, the next beam's symbol, like Down
            ' and Enter.
            If gd_lv_L.SelectionStart = Len(gd_lv_L.Text) Then
                Call gd_fu_R.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の左レベル入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_lv_L_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_L.Leave
        ' Trimming first means a placeholder never reaches wk_gd_Lvl or Put_Data.
        gd_lv_L.Text = Trim(gd_lv_L.Text)
        ' A blank left level leaves wk_gd_Lvl untouched, so an earlier lower-floor level is still
        ' offered to the next blank level box.
        If Len(Trim(gd_lv_L.Text)) > 0 Then
            wk_gd_Lvl = gd_lv_L.Text
        End If
        ' Saved after the shared lower level is updated.
        Call Put_Data()
    End Sub
#End Region
#Region "下階の右符号入力時                                               02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の右符号入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_R_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_R.Enter
        ' A blank right-beam symbol gets only the placeholder; no remembered value applies to
        ' symbols.
        If Len(Trim(gd_fu_R.Text)) <= 0 Then
            gd_fu_R.Text = "    "
        End If

        ' Selecting all lets the first keystroke replace the placeholder or the old symbol.
        gd_fu_R.SelectAll()

        ' The lower right-beam key, also passed by Gd_lv_R_Enter.
        Call Label_Color_Set("下右梁")

        ' The prompt reads "symbol of the beam joined at the right side on the lower floor".
        Label_Col.Text = "★下階の右に接続する梁符号"

        ' Category and position go into the shared fields before the list is built. The position
        ' here is lower right.
        master_nam = "梁"
        master_pos = "下右梁"
        ' Builds the pick list for the lower right beam from the fields just set.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の右符号入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_fu_R.KeyDown

        ' Same decoding: bare key for the branches, modifier flags divided down.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form; the navigation branches below do not react to it.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_L.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Going back from the right symbol skips gd_lv_L and lands on gd_fu_L, the previous
            ' symbol box.
            If gd_fu_R.SelectionStart = 0 Then
                Call gd_fu_L.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_lv_R.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text moves to gd_lv_R, the matching level, as Down and Enter
            ' do.
            If gd_fu_R.SelectionStart = Len(gd_fu_R.Text) Then
                Call gd_lv_R.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の右符号入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_fu_R_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_R.Leave
        ' A placeholder-only right symbol is saved empty, and Gd_lv_R_Enter will clear the right
        ' level.
        gd_fu_R.Text = Trim(gd_fu_R.Text)
        ' The symbol reaches Put_Data as soon as the box is left.
        Call Put_Data()
    End Sub

#End Region
#Region "下階の右レベル入力時                                             02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の右レベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_R_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_R.Enter
        ' Keyed on gd_fu_R. Example: gd_fu_R has a symbol, gd_lv_R is empty and wk_gd_Lvl holds
        ' "-30", so gd_lv_R becomes "-30". If gd_lv_R already holds "-20", it is kept. If gd_fu_R
        ' is blank, gd_lv_R is cleared even if it held a value.
        If Len(Trim(gd_fu_R.Text)) <= 0 Then
            gd_lv_R.Text = ""
        ElseIf Len(Trim(wk_gd_Lvl)) > 0 And Len(Trim(gd_lv_R.Text)) <= 0 Then
            gd_lv_R.Text = wk_gd_Lvl
        End If
        ' The placeholder is the fallback when neither the user nor wk_gd_Lvl gave a value.
        If Len(Trim(gd_lv_R.Text)) <= 0 Then
            gd_lv_R.Text = "    "
        End If
        ' Selection puts the caret at 0, so Left jumps back to gd_fu_R at once.
        gd_lv_R.SelectAll()

        ' Same lower right key as this beam's symbol box.
        Call Label_Color_Set("下右梁")

        ' The prompt reads "top-of-beam level of the beam joined at the right side on the lower
        ' floor".
        Label_Col.Text = "★下階の右に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の右レベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_lv_R.KeyDown

        ' Decodes the key the same way as the other KeyDown handlers in this file.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from the right level box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_R.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to gd_fu_R, this level's symbol box.
            If gd_lv_R.SelectionStart = 0 Then
                Call gd_fu_R.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_fu_U.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the text, Right goes to gd_fu_U, the far-beam symbol, the same target
            ' as Down and Enter.
            If gd_lv_R.SelectionStart = Len(gd_lv_R.Text) Then
                Call gd_fu_U.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の右レベル入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_lv_R_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_R.Leave
        ' Trimming turns the placeholder back into an empty string before it is saved or
        ' remembered.
        gd_lv_R.Text = Trim(gd_lv_R.Text)
        ' Only a non-blank right level updates wk_gd_Lvl for the other lower level boxes.
        If Len(Trim(gd_lv_R.Text)) > 0 Then
            wk_gd_Lvl = gd_lv_R.Text
        End If
        ' Saves after the shared value is updated.
        Call Put_Data()
    End Sub
#End Region
#Region "下階の奥符号入力時                                              '03/03/06 "

    '----------------------------------------------------------------------
    '　機能：下階の奥符号入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_fu_U_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_U.Enter

        ' The far-beam symbol on the lower floor: the placeholder is added only when the box is
        ' blank.
        If Len(Trim(gd_fu_U.Text)) <= 0 Then
            gd_fu_U.Text = "    "
        End If

        ' Full selection lets a new symbol replace the placeholder or the old entry.
        gd_fu_U.SelectAll()

        ' The lower far-beam key, shared with Gd_lv_U_Enter.
        Call Label_Color_Set("下奥梁")

        ' The prompt reads "symbol of the beam joined at the far side on the lower floor".
        Label_Col.Text = "★下階の奥に接続する梁符号"

        ' Sets the beam category and lower far position just before Set_List_master reads them.
        master_nam = "梁"
        master_pos = "下奥梁"
        ' The list is prepared for the lower far beam.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の奥符号入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_fu_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_fu_U.KeyDown
        ' The bare key selects the branch; the modifier flags are computed as in every other
        ' handler.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_R.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            ' Going back from the far symbol lands on gd_fu_R, the previous symbol box, skipping
            ' gd_lv_R.
            If gd_fu_U.SelectionStart = 0 Then
                Call gd_fu_R.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_lv_U.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to gd_lv_U, this symbol's level, like Down and
            ' Enter.
            If gd_fu_U.SelectionStart = Len(gd_fu_U.Text) Then
                Call gd_lv_U.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の奥符号入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_fu_U_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_U.Leave
        ' A placeholder-only far symbol is saved empty, so Gd_lv_U_Enter will clear the far level.
        gd_fu_U.Text = Trim(gd_fu_U.Text)
        ' The trimmed symbol is saved immediately.
        Call Put_Data()
    End Sub

#End Region
#Region "下階の奥レベル入力時                                            03/03/06"

    '----------------------------------------------------------------------
    '　機能：下階の奥レベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_lv_U_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_U.Enter


        ' Keyed on gd_fu_U and fed from wk_gd_Lvl. Example: gd_lv_L was left as "-30", gd_fu_U has
        ' a symbol and gd_lv_U is empty, so gd_lv_U shows "-30". A blank gd_fu_U clears gd_lv_U
        ' instead.
        If Len(Trim(gd_fu_U.Text)) <= 0 Then
            gd_lv_U.Text = ""
        ElseIf Len(Trim(wk_gd_Lvl)) > 0 And Len(Trim(gd_lv_U.Text)) <= 0 Then
            gd_lv_U.Text = wk_gd_Lvl
        End If

        ' The placeholder is added only after the carry-over has had its chance.
        If Len(Trim(gd_lv_U.Text)) <= 0 Then
            gd_lv_U.Text = "    "
        End If
        ' Full selection lets one keystroke replace the carried-over level.
        gd_lv_U.SelectAll()

        ' Same lower far key as the symbol box of this beam.
        Call Label_Color_Set("下奥梁")

        ' The prompt reads "top-of-beam level of the beam joined at the far side on the lower
        ' floor".
        Label_Col.Text = "★下階の奥に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の奥レベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_lv_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_lv_U.KeyDown
        ' The bare key drives navigation; the modifier flags do not change the target.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from the far level box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_U.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to gd_fu_U, this level's own symbol box.
            If gd_lv_U.SelectionStart = 0 Then
                Call gd_fu_U.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_fu_D.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the text, Right goes to gd_fu_D, the near-beam symbol, as Down and
            ' Enter do.
            If gd_lv_U.SelectionStart = Len(gd_lv_U.Text) Then
                Call gd_fu_D.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の奥レベル入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：03/03/06
    '----------------------------------------------------------------------
    Private Sub Gd_lv_U_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_U.Leave
        ' Trimming removes the placeholder so an untouched far level is stored as empty.
        gd_lv_U.Text = Trim(gd_lv_U.Text)
        ' A non-blank far level becomes the new wk_gd_Lvl offered to the other lower level boxes.
        If Len(Trim(gd_lv_U.Text)) > 0 Then
            wk_gd_Lvl = gd_lv_U.Text
        End If
        ' Put_Data sees the trimmed value after the shared level is updated.
        Call Put_Data()
    End Sub

#End Region
#Region "下階の手前符号入力時                                             02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の手前符号入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_D.Enter
        ' The last lower-floor symbol box: the placeholder is used only when it is blank.
        If Len(Trim(gd_fu_D.Text)) <= 0 Then
            gd_fu_D.Text = "    "
        End If

        ' Whole selection makes typing overwrite the current symbol.
        gd_fu_D.SelectAll()

        ' The lower near-beam key, shared with Gd_lv_D_Enter.
        Call Label_Color_Set("下前梁")

        ' The prompt reads "symbol of the beam joined at the near side on the lower floor".
        Label_Col.Text = "★下階の手前に接続する梁符号"

        ' The shared fields name the beam category and lower near position for Set_List_master,
        ' which reads them without arguments.
        master_nam = "梁"
        master_pos = "下前梁"
        ' Builds the list for the lower near beam.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の手前符号入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_fu_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_fu_D.KeyDown
        ' Same key decoding as the other handlers.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_U.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            ' Going back from the near symbol lands on gd_fu_U, the previous symbol box, skipping
            ' gd_lv_U.
            If gd_fu_D.SelectionStart = 0 Then
                Call gd_fu_U.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call gd_lv_D.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to gd_lv_D, this symbol's level, like Down and
            ' Enter.
            If gd_fu_D.SelectionStart = Len(gd_fu_D.Text) Then
                Call gd_lv_D.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の手前符号入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_fu_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_fu_D.Leave
        ' A placeholder-only symbol is saved as empty, so Gd_lv_D_Enter will clear the near level.
        gd_fu_D.Text = Trim(gd_fu_D.Text)
        ' The near symbol is saved as soon as focus leaves.
        Call Put_Data()
    End Sub

#End Region
#Region "下階の手前レベル入力時                                           02/06/07"

    '----------------------------------------------------------------------
    '　機能：下階の手前レベル入力時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_D.Enter
        ' Keyed on gd_fu_D and fed from wk_gd_Lvl. Example: gd_fu_D has a symbol, gd_lv_D is empty
        ' and wk_gd_Lvl is "-30", so gd_lv_D shows "-30". A blank gd_fu_D wipes any existing level
        ' here.
        If Len(Trim(gd_fu_D.Text)) <= 0 Then
            gd_lv_D.Text = ""
        ElseIf Len(Trim(wk_gd_Lvl)) > 0 And Len(Trim(gd_lv_D.Text)) <= 0 Then
            gd_lv_D.Text = wk_gd_Lvl
        End If

        ' The placeholder is the fallback once the carry-over has been tried.
        If Len(Trim(gd_lv_D.Text)) <= 0 Then
            gd_lv_D.Text = "    "
        End If
        ' Selection lets the user type over the suggested level directly.
        gd_lv_D.SelectAll()

        ' Same lower near key as this beam's symbol box.
        Call Label_Color_Set("下前梁")

        ' The prompt reads "top-of-beam level of the beam joined at the near side on the lower
        ' floor".
        Label_Col.Text = "★下階の手前に接続する梁の天端レベル"

    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の手前レベル入力中
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/07
    '----------------------------------------------------------------------
    Private Sub Gd_lv_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gd_lv_D.KeyDown

        ' Key decoding is identical to the other handlers.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from the near level box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_D.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to gd_fu_D, the symbol box of this level.
            If gd_lv_D.SelectionStart = 0 Then
                Call gd_fu_D.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wfu0.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' At the end of the text, Right leaves the beam boxes for the first wall box, wfu0,
            ' the same target as Down and Enter.
            If gd_lv_D.SelectionStart = Len(gd_lv_D.Text) Then
                Call wfu0.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：下階の手前レベル入力時　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/08
    '----------------------------------------------------------------------
    Private Sub Gd_lv_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gd_lv_D.Leave
        ' Trimming clears the placeholder before the level is remembered or saved.
        gd_lv_D.Text = Trim(gd_lv_D.Text)
        ' A non-blank near level updates wk_gd_Lvl; a blank one keeps the previous lower-floor
        ' level.
        If Len(Trim(gd_lv_D.Text)) > 0 Then
            wk_gd_Lvl = gd_lv_D.Text
        End If
        ' Saved after the shared value is updated, as in the other level Leave handlers.
        Call Put_Data()
    End Sub

#End Region
#Region "入力時 wfu                                                       02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wfu
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu0.Enter

        ' The first wall row starts with its symbol. A blank box gets the placeholder so the
        ' selection below can be overwritten.
        If Len(Trim(wfu0.Text)) <= 0 Then
            wfu0.Text = "    "
        End If

        ' Full selection lets a new wall symbol replace the old one.
        wfu0.SelectAll()

        ' The prompt reads "symbol of the wall end to be deducted". The wall handlers do not call
        ' Label_Color_Set.
        Label_Col.Text = "★減する壁小口の符号"

        ' Switches the shared context from beam to wall, with position "壁0" for row 0, before
        ' Set_List_master reads it.
        master_nam = "壁"
        master_pos = "壁0"
        ' Builds the list for wall row 0 from the fields just set.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wfu0.KeyDown
        ' The bare key selects navigation, the same as in the beam boxes.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from the wall symbol box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call gd_fu_D.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            ' Going back from the first wall symbol returns to gd_fu_D, the last beam symbol,
            ' skipping gd_lv_D.
            If wfu0.SelectionStart = 0 Then
                Call gd_fu_D.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wat0.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to wat0, the next box in row 0, like Down and
            ' Enter.
            If wfu0.SelectionStart = Len(wfu0.Text) Then
                Call wat0.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu0.Leave
        ' A placeholder-only wall symbol is saved as empty.
        wfu0.Text = Trim(wfu0.Text)
        ' Saves row 0's symbol as soon as focus leaves.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wat                                                       02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wat
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat0.Enter
        ' The row 0 thickness box gets only the placeholder when blank; no value is carried over.
        If Len(Trim(wat0.Text)) <= 0 Then
            wat0.Text = "    "
        End If
        ' Selection lets the typed thickness replace what is there.
        wat0.SelectAll()

        ' The prompt reads "thickness of the wall end to be deducted".
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wat
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wat0.KeyDown

        ' Same decoding as every other KeyDown handler here.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wfu0.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to wfu0 in the same row.
            If wat0.SelectionStart = 0 Then
                Call wfu0.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call whh0.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text moves to whh0, as Down and Enter do.
            If wat0.SelectionStart = Len(wat0.Text) Then
                Call whh0.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wat　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat0.Leave
        ' Trimming turns the placeholder into an empty string, which Whh0_Enter then sees as
        ' blank.
        wat0.Text = Trim(wat0.Text)
        ' The thickness is saved as soon as focus leaves.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 whh                                                       02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 whh
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whh0.Enter
        ' When wat0 has a value and whh0 is blank, whh0 is seeded from uch.Text, copied as it
        ' stands without trimming. This must run before the placeholder step: four spaces would
        ' make whh0 non-blank by length, but the test trims first, so the order keeps the seed
        ' from being skipped. If uch is blank too, the placeholder below still applies.
        If Len(Trim(wat0.Text)) > 0 And Len(Trim(whh0.Text)) <= 0 Then
            whh0.Text = uch.Text
        End If

        ' Catches the case where neither the user nor uch supplied a value.
        If Len(Trim(whh0.Text)) <= 0 Then
            whh0.Text = "    "
        End If
        ' Selection lets the user overwrite the seeded value in one step.
        whh0.SelectAll()

        ' Shows the same prompt text as the thickness box.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 whh
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles whh0.KeyDown

        ' The bare key drives navigation; the modifier flags are computed as elsewhere.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wat0.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to wat0.
            If whh0.SelectionStart = 0 Then
                Call wat0.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wme0.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to wme0, the last box of row 0, like Down and
            ' Enter.
            If whh0.SelectionStart = Len(whh0.Text) Then
                Call wme0.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 whh　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whh0.Leave
        ' Trimming removes the placeholder and any padding that came with the uch copy.
        whh0.Text = Trim(whh0.Text)
        ' Saves the value after trimming.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wme                                                       02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wme
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wme0.Enter
        ' The last box of row 0 gets only the placeholder when blank.
        If Len(Trim(wme0.Text)) <= 0 Then
            wme0.Text = "    "
        End If

        ' Full selection makes typing replace the current value.
        wme0.SelectAll()

        ' Shows the same prompt text as the thickness box.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wme
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wme0.KeyDown

        ' Same key decoding as the rest of the file.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call whh0.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to whh0.
            If wme0.SelectionStart = 0 Then
                Call whh0.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wfu1.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text crosses to the next row, wfu1, the same target as Down
            ' and Enter.
            If wme0.SelectionStart = Len(wme0.Text) Then
                Call wfu1.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wme　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wme0.Leave
        ' Trimming turns an untouched placeholder into an empty string before saving.
        wme0.Text = Trim(wme0.Text)
        ' Saves the last value of row 0.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wfu1                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wfu1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu1.Enter
        ' Row 1 repeats row 0's pattern: its symbol box gets the placeholder when blank.
        If Len(Trim(wfu1.Text)) <= 0 Then
            wfu1.Text = "    "
        End If

        ' Selection lets a new wall symbol overwrite the old one.
        wfu1.SelectAll()

        ' Same deducted-wall-end symbol prompt as row 0.
        Label_Col.Text = "★減する壁小口の符号"

        ' Sets the wall category with position "壁1" before the call, so the list is built for row
        ' 1, not for whichever box was entered last.
        master_nam = "壁"
        master_pos = "壁1"
        ' Rebuilds the wall list for row 1.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wfu1.KeyDown

        ' Bare key for the branches; modifier flags as elsewhere.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wfu0.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Going back from row 1's symbol returns to wfu0, the previous wall symbol, skipping
            ' row 0's other boxes.
            If wfu1.SelectionStart = 0 Then
                Call wfu0.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wat1.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to wat1, like Down and Enter.
            If wfu1.SelectionStart = Len(wfu1.Text) Then
                Call wat1.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu1　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu1.Leave
        ' A placeholder-only symbol for row 1 is saved as empty.
        wfu1.Text = Trim(wfu1.Text)
        ' Saves row 1's symbol when focus leaves.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wat1                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wat1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat1.Enter
        ' Row 1's thickness box gets only the placeholder when blank.
        If Len(Trim(wat1.Text)) <= 0 Then
            wat1.Text = "    "
        End If
        ' Selection lets typing replace the current thickness.
        wat1.SelectAll()

        ' The thickness prompt, as in row 0.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wat1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wat1.KeyDown

        ' Same key decoding as the other handlers.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wfu1.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to wfu1.
            If wat1.SelectionStart = 0 Then
                Call wfu1.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call whh1.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to whh1, like Down and Enter.
            If wat1.SelectionStart = Len(wat1.Text) Then
                Call whh1.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wat1　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat1.Leave
        ' Trimming lets Whh1_Enter see an untouched wat1 as blank.
        wat1.Text = Trim(wat1.Text)
        ' Saves row 1's thickness.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 whh1                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 whh1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whh1.Enter
        ' Same seeding rule as whh0, but keyed on wat1: when wat1 has text and whh1 is blank, whh1
        ' copies uch.Text. As with whh0, this must come before the placeholder step.
        If Len(Trim(wat1.Text)) > 0 And Len(Trim(whh1.Text)) <= 0 Then
            whh1.Text = uch.Text
        End If

        ' The fallback when neither the user nor uch gave a value.
        If Len(Trim(whh1.Text)) <= 0 Then
            whh1.Text = "    "
        End If
        ' Selection lets the user replace the seeded value.
        whh1.SelectAll()

        ' Shows the same prompt text as the thickness box.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 whh1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles whh1.KeyDown

        ' Key decoding matches the other handlers.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wat1.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to wat1.
            If whh1.SelectionStart = 0 Then
                Call wat1.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wme1.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to wme1, like Down and Enter.
            If whh1.SelectionStart = Len(whh1.Text) Then
                Call wme1.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 whh1　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Whh1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whh1.Leave
        ' Trimming removes the placeholder and any padding from the uch copy.
        whh1.Text = Trim(whh1.Text)
        ' Saves the trimmed value.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wme1                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wme1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wme1.Enter
        ' The last box of row 1 gets the placeholder when blank.
        If Len(Trim(wme1.Text)) <= 0 Then
            wme1.Text = "    "
        End If

        ' Full selection lets typing replace the value.
        wme1.SelectAll()

        ' Shows the same prompt text as the thickness box.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wme1
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wme1.KeyDown

        ' Same key decoding as elsewhere.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call whh1.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to whh1.
            If wme1.SelectionStart = 0 Then
                Call whh1.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wfu2.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text crosses to row 2's symbol box, wfu2, like Down and
            ' Enter.
            If wme1.SelectionStart = Len(wme1.Text) Then
                Call wfu2.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wme1　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wme1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wme1.Leave
        ' An untouched placeholder is saved as an empty string.
        wme1.Text = Trim(wme1.Text)
        ' Saves the last value of row 1.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wfu2                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時 wfu2
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu2.Enter
        ' Row 2's symbol box follows the same placeholder rule as the other wall symbols.
        If Len(Trim(wfu2.Text)) <= 0 Then
            wfu2.Text = "    "
        End If

        ' Selection lets a new symbol replace the old one.
        wfu2.SelectAll()

        ' Same deducted-wall-end symbol prompt as the other rows.
        Label_Col.Text = "★減する壁小口の符号"

        ' Sets the wall category with position "壁2" before Set_List_master reads it, so the list
        ' is built for row 2.
        master_nam = "壁"
        master_pos = "壁2"
        ' Builds the wall list for row 2.
        Call Set_List_master()

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu2
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wfu2.KeyDown

        ' Bare key for navigation; the modifier formula is the same as elsewhere.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wfu1.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Going back from row 2's symbol returns to wfu1, the previous wall symbol.
            If wfu2.SelectionStart = 0 Then
                Call wfu1.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call wat2.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to wat2, like Down and Enter.
            If wfu2.SelectionStart = Len(wfu2.Text) Then
                Call wat2.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時 wfu2　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wfu2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wfu2.Leave
        ' A placeholder-only row 2 symbol is saved as empty.
        wfu2.Text = Trim(wfu2.Text)
        ' Saves row 2's symbol.
        Call Put_Data()
    End Sub
#End Region
#Region "入力時 wat2                                                      02/06/06"

    '----------------------------------------------------------------------
    '　機能：入力時  wat2
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat2.Enter
        ' Row 2's thickness box gets only the placeholder when blank.
        If Len(Trim(wat2.Text)) <= 0 Then
            wat2.Text = "    "
        End If
        ' Selection lets typing replace the current thickness.
        wat2.SelectAll()

        ' The thickness prompt, as in the other rows.
        Label_Col.Text = "★減する壁小口の厚み"

    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時  wat2
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As KeyEventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wat2.KeyDown

        ' Same key decoding as the other handlers.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form from this box.
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()

        '上      
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            Call wfu2.Focus()
            '左
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then

            ' Left at position 0, like Up, returns to wfu2.
            If wat2.SelectionStart = 0 Then
                Call wfu2.Focus()
            End If
            '下右CR
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            '下

            Call whh2.Focus()
            '右
        ElseIf KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right at the end of the text goes to whh2, the same target as Down and Enter.
            If wat2.SelectionStart = Len(wat2.Text) Then
                Call whh2.Focus()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：入力時  wat2　終了時
    '　引数：ByVal eventSender As TextBox
    '　　　：ByVal eventArgs As EventArgs
    '　戻値：なし
    '----------------------------------------------------------------------
    '履歴：02/06/06
    '----------------------------------------------------------------------
    Private Sub Wat2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wat2.Leave
        ' Trimming turns the placeholder into an empty string, so a blank wat2 reads as blank to
        ' whatever checks it next.
        wat2.Text = Trim(wat2.Text)
        ' Saves row 2's thickness when focus leaves.
        Call Put_Data()
    End Sub

#End Region
End Class
