' Handles keyboard navigation and field entry on the column entry form, and recalculates the
' column span. Each editable text field follows the same pattern. On Enter it pads blank text to
' four spaces, selects it, shows a hint in Label_Gir, and sets master_nam before calling
' Set_List_master. On KeyDown it moves focus along a fixed route, and End closes the form. On
' Leave it trims the text and calls Put_Data. Calc_Keisan derives the span, edge and center
' lengths from the beam plates, levels and story table, then hands off to S_Kobetu_Col_Put and
' Connection_Data.
Imports System.Environment
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves focus on keys: Up, or Left with the caret at position 0, returns to buz_j; Down,
    ''' Enter, or Right with the caret after the last character advances to Combo_sig_j. The caret
    ''' checks let Left and Right move inside the text until an edge is reached.
    ''' </summary>
    Private Sub Sig_j_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles sig_j.KeyDown
        ' Key codes fit in the Short range, so the narrowing conversion keeps the value.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys.Shift, Keys.Control and Keys.Alt are &H10000, &H20000 and &H40000. Integer division
        ' therefore yields 1, 2 and 4 and their sums. For example, Shift+Up has KeyData &H10026,
        ' which gives 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' End is tested first and exits at once, so no focus change runs on a form that is
        ' closing.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            buz_j.Focus()
        End If
        ' Enter is treated like Down, so pressing Enter steps through the fields in entry order.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Combo_sig_j.Focus()
        End If
        ' Right leaves the field only at the end of the text. For example, with text "AB" the
        ' caret must be at 2.
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If sig_j.SelectionStart = Len(sig_j.Text) Then
                Combo_sig_j.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If sig_j.SelectionStart = 0 Then
                buz_j.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Trimming before Put_Data means Put_Data sees the value without the padding spaces that Enter
    ''' handlers can add.
    ''' </summary>
    Private Sub Sig_j_Leave(sender As Object, e As EventArgs) Handles sig_j.Leave
        sig_j.Text = Trim(sig_j.Text)
        Put_Data()
    End Sub
    Private Sub Combo_sig_j_Enter(sender As Object, e As EventArgs) Handles Combo_sig_j.Enter
        ' The hint describes the back plate at the joint of the beam framing into the top of this
        ' column.
        Label_Gir.Text = "★当該柱の頂部に取り付く梁の仕口裏PL"

    End Sub

    ''' <summary>
    ''' Navigation for the top joint back-plate combo. Left and Right always jump to a neighbouring
    ''' field, because the combo box's own arrow handling is switched off first.
    ''' </summary>
    Private Sub Combo_sig_j_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_sig_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        ' Handled is set so the combo box does not act on Left or Right itself.
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        ' Enter and Right both go to buz_i, which starts the bottom-beam fields.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            buz_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            buz_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            sig_j.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Put_Data runs on leaving the combo, whether or not the selection changed.
    ''' </summary>
    Private Sub Combo_sig_j_Leave(sender As Object, e As EventArgs) Handles Combo_sig_j.Leave
        Put_Data()
    End Sub

    ''' <summary>
    ''' Entering the bottom beam marker field prepares it for overwrite typing and loads the related
    ''' master list.
    ''' </summary>
    Private Sub Buz_i_Enter(sender As Object, e As EventArgs) Handles buz_i.Enter
        If Len(Trim(buz_i.Text)) <= 0 Then
            ' A blank field becomes four spaces and SelectAll then highlights them, so the first
            ' keystroke replaces them. The Leave handler trims the spaces off again.
            buz_i.Text = "    "
        End If
        buz_i.SelectAll()
        Label_Gir.Text = "★当該柱の脚部に取り付く梁符号"
        ' master_nam is shared form state read by Set_List_master, so it must be assigned before
        ' the call.
        master_nam = "直交梁i端"
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' From buz_i, Up and Left at the start both go back to buz_j, and Down, Enter and Right at the
    ''' end go to lvl_i.
    ''' </summary>
    Private Sub Buz_i_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles buz_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            buz_j.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            lvl_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If buz_i.SelectionStart = Len(buz_i.Text) Then
                lvl_i.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If buz_i.SelectionStart = 0 Then
                buz_j.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the bottom beam marker is cleared, the level, Label_Gi, orientation, joint code and
    ''' back plate fields for that end are emptied too. This stops stale values from reaching
    ''' Put_Data, and Label_Gi is the section text that Calc_Keisan reads for index 0.
    ''' </summary>
    Private Sub Buz_i_Leave(sender As Object, e As EventArgs) Handles buz_i.Leave
        buz_i.Text = Trim(buz_i.Text)
        If Len(Trim(buz_i.Text)) <= 0 Then
            lvl_i.Text = ""
            Label_Gi.Text = ""
            Combo_yoko_i.Text = ""
            sig_i.Text = ""
            Combo_sig_i.Text = ""
        End If
        Put_Data()
    End Sub
    ''' <summary>
    ''' The level field has no master category, so master_nam is cleared before Set_List_master
    ''' runs.
    ''' </summary>
    Private Sub Lvl_i_Enter(sender As Object, e As EventArgs) Handles lvl_i.Enter
        If Len(Trim(lvl_i.Text)) <= 0 Then
            lvl_i.Text = "    "
        End If
        lvl_i.SelectAll()
        Label_Gir.Text = "★当該柱の脚部に取り付く梁の天端ﾚﾍﾞﾙ"
        master_nam = ""
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' The route runs buz_i, then lvl_i, then Combo_yoko_i. Up and Left at the start return to
    ''' buz_i.
    ''' </summary>
    Private Sub Lvl_i_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles lvl_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            buz_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Combo_yoko_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If lvl_i.SelectionStart = Len(lvl_i.Text) Then
                Combo_yoko_i.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If lvl_i.SelectionStart = 0 Then
                buz_i.Focus()
            End If
        End If
    End Sub
    Private Sub Lvl_i_Leave(sender As Object, e As EventArgs) Handles lvl_i.Leave
        lvl_i.Text = Trim(lvl_i.Text)
        Put_Data()
    End Sub
    ''' <summary>
    ''' Calc_Keisan tests this combo's text for "横" to decide which plate dimension is horizontal.
    ''' </summary>
    Private Sub Combo_yoko_i_Enter(sender As Object, e As EventArgs) Handles Combo_yoko_i.Enter
        Label_Gir.Text = "★当該柱の脚部に取り付く梁の向き"

    End Sub

    ''' <summary>
    ''' Left and Right are suppressed in the combo and used only to move between lvl_i and sig_i.
    ''' </summary>
    Private Sub Combo_yoko_i_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_yoko_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            sig_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            sig_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            lvl_i.Focus()
        End If
    End Sub
    Private Sub Combo_yoko_i_Leave(sender As Object, e As EventArgs) Handles Combo_yoko_i.Leave
        Put_Data()
    End Sub
    ''' <summary>
    ''' Pads a blank joint code and loads the joint master list. Unlike the neighbouring fields, it
    ''' does not select the text.
    ''' </summary>
    Private Sub Sig_i_Enter(sender As Object, e As EventArgs) Handles sig_i.Enter
        If Len(Trim(sig_i.Text)) <= 0 Then
            sig_i.Text = "    "
        End If
        Label_Gir.Text = "★当該梁のｉ端の仕口符号"
        master_nam = "仕口i端"
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' Up, and Left at caret 0, both go to buz_i, not to Combo_yoko_i. Down, Enter, and Right at
    ''' the end go to Combo_sig_i.
    ''' </summary>
    Private Sub Sig_i_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles sig_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            buz_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Combo_sig_i.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If sig_i.SelectionStart = Len(sig_i.Text) Then
                Combo_sig_i.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If sig_i.SelectionStart = 0 Then
                buz_i.Focus()
            End If
        End If
    End Sub
    Private Sub Sig_i_Leave(sender As Object, e As EventArgs) Handles sig_i.Leave
        sig_i.Text = Trim(sig_i.Text)
        Put_Data()
    End Sub
    Private Sub Combo_sig_i_Enter(sender As Object, e As EventArgs) Handles Combo_sig_i.Enter
        Label_Gir.Text = "★当該柱の脚部に取り付く梁の仕口裏PL"
    End Sub

    ''' <summary>
    ''' Enter and Right leave this group of fields for DataGridView2. Left returns to sig_i.
    ''' </summary>
    Private Sub Combo_sig_i_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_sig_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            DataGridView2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            DataGridView2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            sig_i.Focus()
        End If
    End Sub
    Private Sub Combo_sig_i_Leave(sender As Object, e As EventArgs) Handles Combo_sig_i.Leave
        Put_Data()
    End Sub
    ''' <summary>
    ''' Set_Color("") resets the highlight labels before the rust-prevention master list is loaded.
    ''' </summary>
    Private Sub Sabi_Kom_Enter(sender As Object, e As EventArgs) Handles sabi_kom.Enter
        If Len(Trim(sabi_kom.Text)) <= 0 Then
            sabi_kom.Text = "    "
        End If
        sabi_kom.SelectAll()
        Call Set_Color("")
        master_nam = "錆止柱"
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' The six finish fields form a closed ring: sabi_kom, sabi_pos, taika_Kom, taika_pos,
    ''' taika_Clr, mekki_Kom, then back to sabi_kom. Down, Enter and Right move forward, and Up and
    ''' Left move back.
    ''' </summary>
    Private Sub Sabi_Kom_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles sabi_kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            mekki_Kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            sabi_pos.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If sabi_kom.SelectionStart = Len(sabi_kom.Text) Then
                sabi_pos.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If sabi_kom.SelectionStart = 0 Then
                mekki_Kom.Focus()
            End If
        End If
    End Sub
    Private Sub Sabi_Kom_Leave(sender As Object, e As EventArgs) Handles sabi_kom.Leave
        sabi_kom.Text = Trim(sabi_kom.Text)
        Put_Data()
    End Sub
    ''' <summary>
    ''' The position field has no master category, so the list is refreshed with an empty
    ''' master_nam.
    ''' </summary>
    Private Sub Sabi_pos_Enter(sender As Object, e As EventArgs) Handles sabi_pos.Enter
        If Len(Trim(sabi_pos.Text)) <= 0 Then
            sabi_pos.Text = "    "
        End If
        sabi_pos.SelectAll()
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub

    Private Sub Sabi_pos_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles sabi_pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            sabi_kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            taika_Kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If sabi_pos.SelectionStart = Len(sabi_pos.Text) Then
                taika_Kom.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If sabi_pos.SelectionStart = 0 Then
                sabi_kom.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The text is upper-cased and then trimmed, so " l " becomes "L". The single shorthand "1"
    ''' expands to "LRUD". Any other text is kept as typed.
    ''' </summary>
    Private Sub Sabi_pos_Leave(sender As Object, e As EventArgs) Handles sabi_pos.Leave
        sabi_pos.Text = Trim(sabi_pos.Text.ToUpper)
        If sabi_pos.Text = "1" Then
            sabi_pos.Text = "LRUD"
        End If
        Put_Data()
    End Sub
    ''' <summary>
    ''' Enters the fireproofing code field and loads its master list through master_nam.
    ''' </summary>
    Private Sub Taika_Kom_Enter(sender As Object, e As EventArgs) Handles taika_Kom.Enter
        If Len(Trim(taika_Kom.Text)) <= 0 Then
            taika_Kom.Text = "    "
        End If
        taika_Kom.SelectAll()
        Call Set_Color("")
        master_nam = "被覆柱"
        Call Set_List_master()
    End Sub

    Private Sub Taika_Kom_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles taika_Kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            sabi_pos.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            taika_pos.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If taika_Kom.SelectionStart = Len(taika_Kom.Text) Then
                taika_pos.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If taika_Kom.SelectionStart = 0 Then
                sabi_pos.Focus()
            End If
        End If
    End Sub

    Private Sub Taika_Kom_Leave(sender As Object, e As EventArgs) Handles taika_Kom.Leave
        taika_Kom.Text = Trim(taika_Kom.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' This is the same pattern as sabi_pos: no master list, highlights reset.
    ''' </summary>
    Private Sub Taika_pos_Enter(sender As Object, e As EventArgs) Handles taika_pos.Enter
        If Len(Trim(taika_pos.Text)) <= 0 Then
            taika_pos.Text = "    "
        End If
        taika_pos.SelectAll()
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub

    Private Sub Taika_pos_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles taika_pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            taika_Kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            taika_Clr.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If taika_pos.SelectionStart = Len(taika_pos.Text) Then
                taika_Clr.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If taika_pos.SelectionStart = 0 Then
                taika_Kom.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises the same way as sabi_pos: upper case, trimmed, and "1" becomes "LRUD".
    ''' </summary>
    Private Sub Taika_pos_Leave(sender As Object, e As EventArgs) Handles taika_pos.Leave
        taika_pos.Text = Trim(taika_pos.Text.ToUpper)
        If taika_pos.Text = "1" Then
            taika_pos.Text = "LRUD"
        End If
        Put_Data()
    End Sub

    ''' <summary>
    ''' The colour field has no master category.
    ''' </summary>
    Private Sub Taika_Clr_Enter(sender As Object, e As EventArgs) Handles taika_Clr.Enter
        If Len(Trim(taika_Clr.Text)) <= 0 Then
            taika_Clr.Text = "    "
        End If
        taika_Clr.SelectAll()
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub

    Private Sub Taika_Clr_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles taika_Clr.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            taika_pos.Focus()
        End If
        ' Down or Enter from taika_Clr wraps to mekki_Kom, continuing the finish-field ring.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            mekki_Kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If taika_Clr.SelectionStart = Len(taika_Clr.Text) Then
                mekki_Kom.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If taika_Clr.SelectionStart = 0 Then
                taika_pos.Focus()
            End If
        End If
    End Sub

    Private Sub Taika_Clr_Leave(sender As Object, e As EventArgs) Handles taika_Clr.Leave
        taika_Clr.Text = Trim(taika_Clr.Text)
        Put_Data()
    End Sub
    ''' <summary>
    ''' Enters the plating code field. From here, Down or Enter goes to sabi_kom, which closes the
    ''' ring.
    ''' </summary>
    Private Sub Mekki_Kom_Enter(sender As Object, e As EventArgs) Handles mekki_Kom.Enter
        If Len(Trim(mekki_Kom.Text)) <= 0 Then
            mekki_Kom.Text = "    "
        End If
        mekki_Kom.SelectAll()
        Call Set_Color("")
        master_nam = "めっき柱"
        Call Set_List_master()
    End Sub

    Private Sub Mekki_Kom_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles mekki_Kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            '上
            taika_Clr.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            sabi_kom.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            '上、右
            If mekki_Kom.SelectionStart = Len(mekki_Kom.Text) Then
                sabi_kom.Focus()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            '下、左
            If mekki_Kom.SelectionStart = 0 Then
                taika_Clr.Focus()
            End If
        End If
    End Sub
    Private Sub Mekki_Kom_Leave(sender As Object, e As EventArgs) Handles mekki_Kom.Leave
        mekki_Kom.Text = Trim(mekki_Kom.Text)
        Put_Data()
    End Sub
    ''' <summary>
    ''' These combos have only a Leave handler, which passes their current selection through
    ''' Put_Data.
    ''' </summary>
    Private Sub Combo_Pan_calc_Leave(sender As Object, e As EventArgs) Handles Combo_Pan_Calc.Leave
        Put_Data()
    End Sub

    Private Sub Combo_Pan_Auto_Leave(sender As Object, e As EventArgs) Handles Combo_Pan_Auto.Leave
        Put_Data()
    End Sub
    ''' <summary>
    ''' Resets the diagram labels to gray, always paints Label_i blue, and then highlights by
    ''' In_pos. Every call here passes "", which falls to Case Else, so only the Combo_pos checks
    ''' below can add colour.
    ''' </summary>
    Private Sub Set_Color(ByVal In_pos As String)
        Label_kijyun_j.BackColor = System.Drawing.Color.LightGray
        Label_kijyun_i.BackColor = System.Drawing.Color.LightGray
        Label_jnt0.BackColor = System.Drawing.Color.LightGray
        Label_jnt1.BackColor = System.Drawing.Color.LightGray
        Label_Ci.BackColor = System.Drawing.Color.LightGray
        Label_Cj.BackColor = System.Drawing.Color.LightGray
        Label_Gj.BackColor = System.Drawing.Color.LightGray
        Label_Gi.BackColor = System.Drawing.Color.LightGray
        Label_Ci.BackColor = System.Drawing.Color.LightGray

        Label_i.BackColor = System.Drawing.Color.Blue

        ' Matching is by exact string. "j端支点" and any unlisted value keep the gray reset.
        Select Case In_pos
            Case "i端"
                Label_kijyun_i.BackColor = System.Drawing.Color.Blue
            Case "j端"
                Label_kijyun_j.BackColor = System.Drawing.Color.Blue
            Case "内法"
                Label_jnt1.BackColor = System.Drawing.Color.Blue
            Case "梁"
                Label_Cx.BackColor = System.Drawing.Color.LightGreen
            Case "継手"
                Label_jnt0.BackColor = System.Drawing.Color.Blue
                Label_jnt1.BackColor = System.Drawing.Color.Blue
                Label_kijyun_i.BackColor = System.Drawing.Color.Blue
            Case "i端支点"
                Label_Ci.BackColor = System.Drawing.Color.LightCyan
            Case "j端支点"
            Case Else

        End Select

        ' These checks run after the Select, so they override it. They use substring tests and are
        ' independent, so text containing both "上部" and "下部" turns both Ci and Cj green.
        If InStr(1, Combo_pos.Text, "全域") <> 0 Then
            Label_Ci.BackColor = System.Drawing.Color.LightGreen
            Label_Cj.BackColor = System.Drawing.Color.LightGreen
        End If
        If InStr(1, Combo_pos.Text, "上部") <> 0 Then
            Label_Cj.BackColor = System.Drawing.Color.LightGreen
        End If
        If InStr(1, Combo_pos.Text, "下部") <> 0 Then
            Label_Ci.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the span and the edge and center lengths, in three steps. It first takes plate
    ''' sizes for the bottom (index 0) and top (index 1) beams. It then fills spnl according to the
    ''' Combo_calc mode, and finally subtracts levels and plates to get the lengths. It ends by
    ''' calling S_Kobetu_Col_Put and Connection_Data.
    ''' </summary>
    Private Sub Calc_Keisan()
        Dim PLNam As String
        Dim PL_Kaku As Double, PL_haba As Double, PL_t As Double
        Dim Buzai_Qx As Double, Buzai_Ix As Double, Buzai_Zx As Double, Buzai_rx As Double

        Dim Gen_Span As Double
        Dim Buzai_Type As String
        Dim wGaze_cd As String

        Dim str_Fl As String
        Dim end_Fl As String

        Dim vol_ZuKey As String
        Dim Lvl_Count As Short

        '数式％ Spanに反映
        Dim new_spn As Boolean
        Dim new_spnl As Double
        Dim wSpn As String

        Dim str_cfu As String
        ' When cfu is empty the method returns at once, so no fields, colours or later calls are
        ' touched.
        str_cfu = Trim(cfu.Text)
        If Len(str_cfu) <= 0 Then
            Exit Sub
        End If

        '○変数の初期化
        PL_Kaku = 0
        PL_haba = 0
        PL_t = 0

        Gen_Span = 0
        Buzai_Type = ""
        wGaze_cd = ""
        ' Columns 3, 4 and 5 of the current DataGridView1 row hold layer 1, layer 2 and the
        ' multiplier. Missing values only set Label_mes and do not stop the calculation. Later
        ' checks overwrite earlier messages, so the multiplier message wins.
        str_Fl = Trim(DataGridView1.Item(3, DataGrid1_Cell_Y).Value)
        end_Fl = Trim(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
        Label_mes.Text = ""

        If Len(str_Fl) <= 0 Then Label_mes.Text = "層1が未入力です"
        If Len(end_Fl) <= 0 Then Label_mes.Text = "層2が未入力です"

        Dim str_bai As String = Trim(DataGridView1.Item(5, DataGrid1_Cell_Y).Value)

        ' Val returns 0 for text that does not start with a number, so "abc" also triggers this
        ' message.
        If Val(str_bai) <= 0 Then Label_mes.Text = "倍数がｾﾞﾛ以下です"

        '○部位の選択
        Dim ichi As Short
        ' Index 0 holds the bottom beam and index 1 the top beam. wxPL and wyPL are plate sizes
        ' scaled by 1000, and wLvl holds each beam's level.
        Dim wxPL(1) As Double, wyPL(1) As Double

        Dim wLvl(1) As Double

        For ichi = 0 To 1
            Dim pzai_hyo As String = ""
            Dim jColm_flg As Boolean = False
            Dim yoko_hyo As String = ""
            Dim TEMP_Lvl As Double
            Dim str_Koz As String = ""
            Dim woti As Double = 0.0
            Dim whba As Double = 0.0
            If ichi = 0 Then
                '直接梁情報のi端の場合 
                pzai_hyo = Trim(buz_i.Text)
                yoko_hyo = Trim(Combo_yoko_i.Text)

                wLvl(ichi) = Val(lvl_i.Text)

                str_Koz = Trim(Label_Gi.Text)
            Else
                '直接梁情報のj端の場合 
                pzai_hyo = Trim(buz_j.Text)
                yoko_hyo = Trim(Combo_yoko_j.Text)
                TEMP_Lvl = Val(lvl_j.Text)

                wLvl(ichi) = Val(lvl_j.Text)

                str_Koz = Trim(Label_Gj.Text)
            End If

            '梁の断面係数の算出 
            Call Calc_Koz_Section(str_Koz, Buzai_Type, PL_Kaku, PL_haba, PL_t, Gen_Span, wGaze_cd)
            ' Orientation decides which dimension counts as vertical. With "横", PL_Kaku 0.4 gives
            ' wxPL 400 and PL_haba becomes wyPL. Otherwise the two are swapped. Only wyPL(1) is
            ' used later.
            If InStr(1, yoko_hyo, "横") <> 0 Then
                wxPL(ichi) = PL_Kaku * 1000
                wyPL(ichi) = PL_haba * 1000
            Else
                wxPL(ichi) = PL_haba * 1000
                wyPL(ichi) = PL_Kaku * 1000
            End If
        Next ichi

        '式が記入されていたら計算を行う
        new_spn = False : new_spnl = 0.0
        ' A non-empty formula is evaluated by Calculation_Line. Math.Round to 0 digits uses
        ' round-half-to-even, so 12.5 gives 12 and 13.5 gives 14.
        If Len(Trim(spn_siki.Text)) > 0 Then
            Dim Calcu As String = ""
            Calculation_Line(spn_siki.Text, new_spnl, Calcu)
            new_spnl = System.Math.Round(new_spnl, 0)
            new_spn = True
        End If

        Dim sinoti As Double, BZOK_kijun_i_leng As Double, Jnt_ue_dif As Double, Jnt_ita_dif As Double


        Dim i As Short, jj As Short, kk As Short

        ' There are three modes. "基本階高" makes the span editable and copies in any formula result.
        ' "内法長さ" makes the center and edge lengths editable and skips the length derivation below.
        ' Any other mode rebuilds the span from the story table.
        If InStr(1, Combo_calc.Text, "基本階高") <> 0 Then
            spnl.BackColor = System.Drawing.Color.White
            spn_siki.BackColor = System.Drawing.Color.White
            Center_l.BackColor = System.Drawing.Color.LightGray
            Edge_il.BackColor = System.Drawing.Color.LightGray

            If new_spn Then
                spnl.Text = new_spnl
            End If
        ElseIf InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
            spnl.BackColor = System.Drawing.Color.LightGray
            spn_siki.BackColor = System.Drawing.Color.White
            Center_l.BackColor = System.Drawing.Color.White
            Edge_il.BackColor = System.Drawing.Color.White
        Else
            spnl.BackColor = System.Drawing.Color.LightYellow
            spn_siki.BackColor = System.Drawing.Color.LightGray
            Center_l.BackColor = System.Drawing.Color.LightGray
            Edge_il.BackColor = System.Drawing.Color.LightGray

            '階高の場合には
            Dim Ij_Lvl As Integer = 0

            ' The span is rebuilt only when both inam and jnam have text. Otherwise spnl keeps its
            ' previous value.
            If Len(Trim(inam.Text)) > 0 And Len(Trim(jnam.Text)) > 0 Then
                Dim Ij_Lvl_i As Integer, Ij_Lvl_j As Integer

                ' This builds cumulative story heights. Entry i is the sum of rc_vol_Z_spn(0)
                ' through rc_vol_Z_spn(i-1), so spans 3000 and 4000 give 0, 3000, 7000.
                Dim KiSonDan6(rc_vol_Z_n) As Integer


                KiSonDan6(0) = 0.0
                For i = 1 To rc_vol_Z_n
                    KiSonDan6(i) = KiSonDan6(i - 1) + rc_vol_Z_spn(i - 1)
                Next

                ' The table is shifted so the story named rc_sGl_nam sits at zero, then offset by
                ' rc_sGl_lvl. With the base at index 1 and a level of 500, 0, 3000, 7000 becomes
                ' -2500, 500, 4500. If no name matches, knd stays 0 and only the offset applies.
                Dim knd As Integer = 0
                For i = 0 To rc_vol_Z_n
                    If rc_vol_Z_snm(i) = rc_sGl_nam Then
                        knd = KiSonDan6(i)
                        Exit For
                    End If
                Next

                For i = 0 To rc_vol_Z_n
                    KiSonDan6(i) = KiSonDan6(i) - knd
                Next

                For i = 0 To rc_vol_Z_n
                    KiSonDan6(i) = KiSonDan6(i) + rc_sGl_lvl
                Next
                ' Sums story spans from str_Fl up to, but not including, end_Fl. The loop exits on
                ' end_Fl before adding that story. With str_Fl at index 0, end_Fl at index 2 and
                ' spans 3000 and 4000, the result is 7000. If end_Fl comes before str_Fl, the sum
                ' stays 0.
                Dim hanei_flag As Boolean = False
                knd = 0
                For i = 0 To rc_vol_Z_n
                    If str_Fl = rc_vol_Z_snm(i) Then
                        Ij_Lvl_i = KiSonDan6(i)
                        hanei_flag = True
                    ElseIf end_Fl = rc_vol_Z_snm(i) Then
                        Ij_Lvl_j = KiSonDan6(i)
                        Exit For
                    End If
                    If hanei_flag Then
                        knd = knd + rc_vol_Z_spn(i)
                    End If
                Next
                ' The integer sum becomes the span that the next block starts from.
                spnl.Text = knd
            End If
        End If

        ' Skipped in "内法長さ" mode, where the edge and center lengths are entered by hand.
        If InStr(1, Combo_calc.Text, "内法長さ") = 0 Then
            Dim wZUsp_l As Double
            Dim wIuJ As Double
            Dim wIuI As Double

            wZUsp_l = Val(spnl.Text)
            wIuJ = 0.0
            wIuI = 0.0

            ' With a top beam entered, the top level is added and that beam's vertical plate size
            ' is subtracted. Without one, the first DataGridView2 row whose Grid2_Col_n column is
            ' "top" supplies column 18 instead.
            If Len(Trim(buz_j.Text)) > 0 Then
                wZUsp_l = wZUsp_l + wLvl(1) - wyPL(1)
            Else
                For jj = 0 To DataGridView2.RowCount - 1
                    If Trim(DataGridView2.Item(Grid2_Col_n, jj).Value) = "top" Then
                        wZUsp_l = wZUsp_l + Val(DataGridView2.Item(18, jj).Value)
                        Exit For
                    End If
                Next
            End If

            Dim wUend_Lvl As Double
            wUend_Lvl = 0.0
            ' bpl_lvl overrides the bottom beam level when it has text. Either value is subtracted
            ' as the lower reference.
            If Len(Trim(bpl_lvl.Text)) > 0 Then
                wUend_Lvl = Val(bpl_lvl.Text)
            Else
                wUend_Lvl = wLvl(0)
            End If
            wZUsp_l = wZUsp_l - wUend_Lvl

            ' A positive joint level splits the length. For example, spnl 3500 with lvl_j -100 and
            ' wyPL(1) 400 gives 3000. Subtracting lvl_i 50 gives 2950. With jnt_Lvl 1000, Edge_il
            ' is 950 and Center_l is 2000.
            If Val(jnt_Lvl.Text) > 0 Then
                Edge_il.Text = Val(jnt_Lvl.Text) - wUend_Lvl
                Center_l.Text = wZUsp_l - Val(Edge_il.Text)
            Else
                Edge_il.Text = ""
                Center_l.Text = wZUsp_l
            End If
        End If

        '##################################################################
        '##################################################################
        '##################################################################
        Call S_Kobetu_Col_Put()
        ' Runs after S_Kobetu_Col_Put, so it sees the span, edge and center fields exactly as set
        ' above.
        Call Connection_Data()
        '##################################################################
        '##################################################################
        '##################################################################
    End Sub
End Class
