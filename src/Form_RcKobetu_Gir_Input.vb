' Handles input for the foundation attributes at the left and right nodes of a girder, and for the
' three edit grids below them. Each foundation text box follows the same cycle. On Enter it pads a
' blank value with spaces, selects the text, highlights one legend label through Set_Color and
' shows a hint in Label_Gir. On KeyDown the arrow keys and Enter move focus along a fixed chain,
' cfuLd → ffuL → flvL → fyoL → froL → ffuR → flvR → fyoR → froR → DataGridView_Gmas, and End
' closes the form. On Leave it trims the text and calls Put_Data. The grid CellEnter handlers
' write the shared fields Tool_pos, master_nam and master_pos before calling Set_List_master, so
' that list always reads the cell just entered.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    '大梁入力

    Private Sub FfuL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ffuL.Enter
        ' A blank field is filled with four spaces so that SelectAll has something to highlight.
        ' FfuL_Leave trims the text again, so the padding never reaches Put_Data as content.
        If Len(VB.Trim(ffuL.Text)) <= 0 Then
            ffuL.Text = "    "
        End If
        ffuL.SelectAll()
        ' Set_Color greys every legend label and then tints only Label_Fl for "基礎左". All four
        ' left-node fields therefore light the same label.
        Set_Color("基礎左")
        Label_Gir.Text = "★左節点の基礎符号"
        ' master_nam picks the master list that Set_List_master fills. Only the two symbol fields
        ' (ffuL, ffuR) set it on Enter. The level, offset and rotation fields leave both the name
        ' and the list as the previous field left them.
        master_nam = "左節点基礎"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up, and Left with the caret at position 0, go back to cfuLd. Down, Enter, and Right with the
    ''' caret at the end go forward to flvL. The End key closes the whole form instead of moving
    ''' focus.
    ''' </summary>
    Private Sub FfuL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ffuL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                cfuLd.Focus()
            End If
            ' Down and Enter advance in the same way, so pressing Enter confirms the field and
            ' steps forward without adding anything to the text.
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                flvL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                ' Right only leaves the box when the caret is after the last character. For
                ' example, with text "F1" and SelectionStart 2 it moves to flvL, while at 1 the
                ' caret just moves inside the text. Just after Enter, SelectAll leaves
                ' SelectionStart at 0, so Right stays inside the box and Left jumps back at once.
                If ffuL.SelectionStart = Len(ffuL.Text) Then
                    flvL.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If ffuL.SelectionStart = 0 Then
                    cfuLd.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The symbol is trimmed first, so a field holding only the Enter padding counts as empty in
    ''' the test below.
    ''' </summary>
    Private Sub FfuL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ffuL.Leave
        ffuL.Text = VB.Trim(ffuL.Text)
        ' With no foundation symbol, the level, offset and rotation of the left node are cleared
        ' too. Put_Data then never saves attributes for a foundation that is absent.
        If Len(VB.Trim(ffuL.Text)) <= 0 Then
            flvL.Text = ""
            fyoL.Text = ""
            froL.Text = ""
        End If
        ' Put_Data runs on every Leave, so the stored data follows each field as soon as focus
        ' moves off it, not only when the form closes.
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' Same padding and selection as the symbol field. master_nam is not touched, so the list shown
    ''' keeps the left-node foundation symbols.
    ''' </summary>
    Private Sub FlvL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flvL.Enter
        If Len(VB.Trim(flvL.Text)) <= 0 Then
            flvL.Text = "    "
        End If
        flvL.SelectAll()
        Set_Color("基礎左")
        ' The hint describes the bottom level of the foundation, measured from SL with downward as
        ' positive. Nothing here checks that the text is numeric.
        Label_Gir.Text = "★左節点の基礎の下端ﾚﾍﾞﾙ、基準(SL)からのﾚﾍﾞﾙ,↓(+)"
    End Sub

    Private Sub FlvL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles flvL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                ffuL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                fyoL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If flvL.SelectionStart = Len(flvL.Text) Then
                    fyoL.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If flvL.SelectionStart = 0 Then
                    ffuL.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only trimmed before saving. A padded blank becomes "", so an empty level is stored as an
    ''' empty string.
    ''' </summary>
    Private Sub FlvL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flvL.Leave
        flvL.Text = VB.Trim(flvL.Text)
        Call Put_Data()
    End Sub

    Private Sub FyoL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fyoL.Enter
        If Len(VB.Trim(fyoL.Text)) <= 0 Then
            fyoL.Text = "    "
        End If
        fyoL.SelectAll()
        Set_Color("基礎左")
        ' The hint asks for a combination of L, C or R with a relative distance in mm. Leaving it
        ' empty means the column centre equals the member centre.
        Label_Gir.Text = "★左節点基礎の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、柱芯＝部材芯"
    End Sub

    Private Sub FyoL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fyoL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                flvL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                froL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If fyoL.SelectionStart = Len(fyoL.Text) Then
                    froL.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If fyoL.SelectionStart = 0 Then
                    flvL.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-blank text is upper-cased, so letters are stored the same whatever the case typed. For
    ''' example, " l150 " becomes "L150".
    ''' </summary>
    Private Sub FyoL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fyoL.Leave
        If Len(VB.Trim(fyoL.Text)) > 0 Then
            fyoL.Text = VB.Trim(fyoL.Text.ToUpper())
        End If
        ' This trim runs unconditionally. It turns the four-space Enter padding into "" when the
        ' user typed nothing.
        fyoL.Text = VB.Trim(fyoL.Text)
        Call Put_Data()
    End Sub

    Private Sub FroL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles froL.Enter
        If Len(VB.Trim(froL.Text)) <= 0 Then
            froL.Text = "    "
        End If
        froL.SelectAll()
        Set_Color("基礎左")
        ' The hint asks for rotation in 90° steps, counter-clockwise positive. Leave only trims,
        ' so the units are not checked in this file.
        Label_Gir.Text = "★左節点基礎の回転　90°単位　反時計廻（正）"
    End Sub

    Private Sub FroL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles froL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                fyoL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                ' The last left-node field hands focus to ffuR, which joins the left block to the
                ' right block in the navigation chain.
                ffuR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If froL.SelectionStart = Len(froL.Text) Then
                    ffuR.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If froL.SelectionStart = 0 Then
                    fyoL.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub FroL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles froL.Leave
        froL.Text = VB.Trim(froL.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Mirrors FfuL_Enter for the right node, using "基礎右" (Label_Fr) and a right-node master list.
    ''' </summary>
    Private Sub FfuR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ffuR.Enter
        If Len(VB.Trim(ffuR.Text)) <= 0 Then
            ffuR.Text = "    "
        End If
        ffuR.SelectAll()
        Set_Color("基礎右")
        Label_Gir.Text = "★右節点の基礎符号"
        master_nam = "右節点基礎"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Same key rules as the left symbol field, but going back reaches cfuRd and going forward
    ''' reaches flvR.
    ''' </summary>
    Private Sub FfuR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ffuR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                cfuRd.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                flvR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If ffuR.SelectionStart = Len(ffuR.Text) Then
                    flvR.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If ffuR.SelectionStart = 0 Then
                    cfuRd.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the left node: an empty right symbol clears flvR, fyoR and froR before Put_Data
    ''' saves.
    ''' </summary>
    Private Sub FfuR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ffuR.Leave
        ffuR.Text = VB.Trim(ffuR.Text)
        If Len(VB.Trim(ffuR.Text)) <= 0 Then
            flvR.Text = ""
            fyoR.Text = ""
            froR.Text = ""
        End If
        Call Put_Data()
    End Sub


    Private Sub FlvR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flvR.Enter
        If Len(VB.Trim(flvR.Text)) <= 0 Then
            flvR.Text = "    "
        End If
        flvR.SelectAll()
        Set_Color("基礎右")
        Label_Gir.Text = "★右節点の基礎の下端ﾚﾍﾞﾙ、基準(SL)からのﾚﾍﾞﾙ,↓(+)"
    End Sub

    Private Sub FlvR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles flvR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                ffuR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                fyoR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If flvR.SelectionStart = Len(flvR.Text) Then
                    fyoR.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If flvR.SelectionStart = 0 Then
                    ffuR.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub FlvR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flvR.Leave
        flvR.Text = VB.Trim(flvR.Text)
        Call Put_Data()
    End Sub

    Private Sub FyoR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fyoR.Enter
        If Len(VB.Trim(fyoR.Text)) <= 0 Then
            fyoR.Text = "    "
        End If
        fyoR.SelectAll()
        Set_Color("基礎右")
        Label_Gir.Text = "★右節点基礎の寄り、L,C,R 相対距離(mm)の組合せで入力します。省略時、柱芯＝部材芯"
    End Sub

    Private Sub FyoR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fyoR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                flvR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                froR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If fyoR.SelectionStart = Len(fyoR.Text) Then
                    froR.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If fyoR.SelectionStart = 0 Then
                    flvR.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same upper-casing and trimming as FyoL_Leave, so both offsets are stored in one form.
    ''' </summary>
    Private Sub FyoR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fyoR.Leave
        If Len(VB.Trim(fyoR.Text)) > 0 Then
            fyoR.Text = VB.Trim(fyoR.Text.ToUpper())
        End If
        fyoR.Text = VB.Trim(fyoR.Text)
        Call Put_Data()
    End Sub

    Private Sub FroR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles froR.Enter
        If Len(VB.Trim(froR.Text)) <= 0 Then
            froR.Text = "    "
        End If
        froR.SelectAll()
        Set_Color("基礎右")
        Label_Gir.Text = "★右節点基礎の回転　90°単位　反時計廻（正）"
    End Sub

    Private Sub FroR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles froR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                fyoR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
                ' froR ends the text-box chain. Down, Enter, or Right at the end move into the
                ' thickening grid.
                DataGridView_Gmas.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If froR.SelectionStart = Len(froR.Text) Then
                    DataGridView_Gmas.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If froR.SelectionStart = 0 Then
                    fyoR.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub FroR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles froR.Leave
        froR.Text = VB.Trim(froR.Text)
        Call Put_Data()
    End Sub

    Private Sub DataGridView_Gmas_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Gmas.CellEndEdit
        ' When Edit_On_New_Row returns True, Put_Data is skipped for this end-edit. The handler
        ' passes its own address to that call.
        If Edit_On_New_Row(DataGridView_Gmas, e, AddressOf DataGridView_Gmas_CellEndEdit) Then Exit Sub
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when it is attached to an event with
    ''' AddHandler.
    ''' </summary>
    Private Sub DataGridView_Point_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Call Put_Data()
    End Sub

    Private Sub DataGridView_Slb_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Slb.CellEndEdit
        ' The slab grid uses the same Edit_On_New_Row guard as the thickening grid before saving.
        If Edit_On_New_Row(DataGridView_Slb, e, AddressOf DataGridView_Slb_CellEndEdit) Then Exit Sub
        Call Put_Data()
    End Sub

    Private Sub DataGridView_Wal_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Wal.CellEndEdit
        ' The wall grid calls Put_Data directly, without the Edit_On_New_Row check used by the
        ' other two grids.
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Resets all thirteen legend labels to LightGray and then colours at most one, the label whose
    ''' key matches In_pos. Only one label is ever highlighted at a time.
    ''' </summary>
    Private Sub Set_Color(ByVal In_pos As String)

        Label_spn.BackColor = Color.LightGray
        Label_i.BackColor = Color.LightGray
        Label_j.BackColor = Color.LightGray
        Label_uch.BackColor = Color.LightGray

        Label_G.BackColor = Color.LightGray
        Label_Gl.BackColor = Color.LightGray
        Label_Gr.BackColor = Color.LightGray
        Label_Clu.BackColor = Color.LightGray
        Label_Cru.BackColor = Color.LightGray

        Label_Cld.BackColor = Color.LightGray
        Label_Crd.BackColor = Color.LightGray
        Label_Fl.BackColor = Color.LightGray
        Label_Fr.BackColor = Color.LightGray

        ' Keys are matched as exact strings. A key that fits no Case leaves every label grey, and
        ' the call does not fail.
        Select Case In_pos
            ' The span, i-end, j-end and inner-length keys use Blue. The girder body uses
            ' LightGreen, and every other key uses LightCyan.
            Case "スパン"
                Label_spn.BackColor = Color.Blue
            Case "i端"
                Label_i.BackColor = Color.Blue
            Case "j端"
                Label_j.BackColor = Color.Blue
            Case "内法"
                Label_uch.BackColor = Color.Blue

            Case "梁"
                Label_G.BackColor = Color.LightGreen
            Case "梁左"
                Label_Gl.BackColor = Color.LightCyan
            Case "梁右"
                Label_Gr.BackColor = Color.LightCyan

            Case "柱左上"
                Label_Clu.BackColor = Color.LightCyan
            Case "柱右上"
                Label_Cru.BackColor = Color.LightCyan

            Case "柱左下"
                Label_Cld.BackColor = Color.LightCyan
            Case "柱右下"
                Label_Crd.BackColor = Color.LightCyan

            Case "基礎左"
                Label_Fl.BackColor = Color.LightCyan
            Case "基礎右"
                Label_Fr.BackColor = Color.LightCyan
        End Select
    End Sub

    Private Sub DataGridView_Gmas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Gmas.CellEnter

        ' The column (X) and row (Y) of the current cell are kept in form-level fields, so other
        ' methods can read the position after this event.
        DataGrid_Gmas_Cell_X = DataGridView_Gmas.CurrentCellAddress.X
        DataGrid_Gmas_Cell_Y = DataGridView_Gmas.CurrentCellAddress.Y

        ' Tool_pos names the active grid, and master_pos records the row being edited. Both are
        ' set before Set_List_master runs at the end.
        Tool_pos = "Gmas"
        ' The thickening grid sets "増打符号" for every column. The slab and wall handlers below set a
        ' master name only for column 0.
        master_nam = "増打符号"
        master_pos = DataGrid_Gmas_Cell_Y

        ' Columns 0 to 6 each choose a hint for the group-box title. A column index outside that
        ' range leaves the previous title unchanged.
        Select Case DataGrid_Gmas_Cell_X
            Case 0
                GroupBox_Gmas.Text = "○ 増打ち配置　★拾い対称の梁増打ち符号"
            Case 1
                GroupBox_Gmas.Text = "○ 増打ち配置　★取付き位置は、増打ち定義が参照されます。ここでは確認用に表示だけしています。"
            Case 2
                GroupBox_Gmas.Text = "○ 増打ち配置　★上端増打ち厚を自動計算する場合は必須、母材天端ﾚﾍﾞﾙとの差を採用。下端・横は厚さを直接指定のこと。"
            Case 3
                GroupBox_Gmas.Text = "○ 増打ち配置　★省略時天端ﾚﾍﾞﾙより自動計算。ただし、下端・横の場合は必須"
            Case 4
                GroupBox_Gmas.Text = "○ 増打ち配置　★省略時自動計算。"
            Case 5
                GroupBox_Gmas.Text = "○ 増打ち配置　★省略時母材内法に同じ。"
            Case 6
                GroupBox_Gmas.Text = "○ 増打ち配置　★メモです。計算書には出ません。"

        End Select
        ' Set_List_master is called last, so it sees the Tool_pos, master_nam and master_pos just
        ' written above.
        Call Set_List_master()
    End Sub

    Private Sub DataGridView_Slb_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Slb.CellEnter

        DataGrid_Slb_Cell_X = DataGridView_Slb.CurrentCellAddress.X
        DataGrid_Slb_Cell_Y = DataGridView_Slb.CurrentCellAddress.Y

        Tool_pos = "Slb"
        ' master_nam is cleared first and filled only for column 0. For example, entering column 2
        ' (length) passes "" to Set_List_master, while column 0 passes "スラブ".
        master_nam = ""
        master_pos = DataGrid_Slb_Cell_Y

        Select Case DataGrid_Slb_Cell_X
            Case 0
                master_nam = "スラブ"
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★小口型枠を減じるスラブ符号"
            Case 1
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★小口型枠を減じるスラブ厚さ"
            Case 2
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★小口型枠を減じるスラブ長さ　省略時、母材長を採用"
            Case 3
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★スラブ天端レベル　省略時、母材同　小口型枠減の判定に用います"
            Case 4
                ' Column 4 shows only the group title, with no hint.
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口"
            Case 5
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★取付位置　省略時、片側"

            Case 6
                GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口　★メモです。計算書には出ません。"
        End Select
        Call Set_List_master()

    End Sub

    Private Sub DataGridView_Wal_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Wal.CellEnter

        DataGrid_Wal_Cell_X = DataGridView_Wal.CurrentCellAddress.X
        DataGrid_Wal_Cell_Y = DataGridView_Wal.CurrentCellAddress.Y

        Tool_pos = "Wal"
        master_nam = ""
        ' As in the slab grid, master_pos is the row index and master_nam is set only in the
        ' symbol column.
        master_pos = DataGrid_Wal_Cell_Y

        ' This grid has five columns (0 to 4). Any higher index keeps the last title shown.
        Select Case DataGrid_Wal_Cell_X
            Case 0
                master_nam = "壁"
                GroupBox_Wal.Text = "○ 壁小口　★小口型枠を減じる壁符号"
            Case 1
                GroupBox_Wal.Text = "○ 壁小口　★小口型枠を減じる壁厚さ"
            Case 2
                GroupBox_Wal.Text = "○ 壁小口　★小口型枠を減じる壁長さ　省略時、母材長を採用"
            Case 3
                GroupBox_Wal.Text = "○ 壁小口"
            Case 4
                GroupBox_Wal.Text = "○ 壁小口　★メモです。計算書には出ません。"
        End Select
        ' Called even when master_nam is "", so Set_List_master must accept an empty name for the
        ' non-symbol columns.
        Call Set_List_master()
    End Sub

End Class
