Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every label to LightGray first, so exactly the labels named by the current pos keep a
    ''' highlight and an unrecognised pos leaves all of them gray. "柱" and "基礎" mark labels
    ''' LightGreen, the height and layer-name keys mark one label Blue, and each member key marks
    ''' its labels LightCyan. "下柱" also lights both foundation labels, and "柱" lights Label_h_Cu
    ''' alongside Label_v_C.
    ''' </summary>
    Private Sub Label_Color_Set(ByVal pos As String)

        Label_Sl_up.BackColor = Color.LightGray
        Label_Sl_dn.BackColor = Color.LightGray
        Label_kaidaka.BackColor = Color.LightGray
        Label_v_Cu.BackColor = Color.LightGray
        Label_v_Cd.BackColor = Color.LightGray
        Label_v_C.BackColor = Color.LightGray
        Label_v_GuL.BackColor = Color.LightGray
        Label_v_GuR.BackColor = Color.LightGray
        Label_v_Gu.BackColor = Color.LightGray
        Label_v_pu.BackColor = Color.LightGray
        Label_v_GdL.BackColor = Color.LightGray
        Label_v_GdR.BackColor = Color.LightGray
        Label_v_Gd.BackColor = Color.LightGray
        Label_v_Fnd.BackColor = Color.LightGray
        Label_h_Cd.BackColor = Color.LightGray
        Label_h_Cu.BackColor = Color.LightGray
        Label_h_Fnd.BackColor = Color.LightGray
        Label_h_GdL.BackColor = Color.LightGray
        Label_h_GdR.BackColor = Color.LightGray
        Label_h_GdU.BackColor = Color.LightGray
        Label_h_GdD.BackColor = Color.LightGray
        Label_h_GuL.BackColor = Color.LightGray
        Label_h_GuR.BackColor = Color.LightGray
        Label_h_GuU.BackColor = Color.LightGray
        Label_h_GuD.BackColor = Color.LightGray
        ' The case strings must match the caller's pos text exactly, since Select Case on a String
        ' compares the whole value.
        Select Case pos
            Case "柱"
                Label_v_C.BackColor = Color.LightGreen
                Label_h_Cu.BackColor = Color.LightGreen
            Case "基礎"
                Label_v_Fnd.BackColor = Color.LightGreen
                Label_h_Fnd.BackColor = Color.LightGreen
            Case "階高"
                Label_kaidaka.BackColor = Color.Blue
            Case "層名1"
                Label_Sl_up.BackColor = Color.Blue
            Case "層名2"
                Label_Sl_dn.BackColor = Color.Blue
            Case "上柱"
                Label_v_Cu.BackColor = Color.LightCyan
                Label_h_Cu.BackColor = Color.LightCyan
            Case "下柱"
                Label_v_Cd.BackColor = Color.LightCyan
                Label_h_Cd.BackColor = Color.LightCyan
                Label_v_Fnd.BackColor = Color.LightCyan
                Label_h_Fnd.BackColor = Color.LightCyan
            Case "上左梁"
                Label_v_GuL.BackColor = Color.LightCyan
                Label_h_GuL.BackColor = Color.LightCyan
            Case "上右梁"
                Label_v_GuR.BackColor = Color.LightCyan
                Label_h_GuR.BackColor = Color.LightCyan
            Case "上奥梁"
                Label_h_GuU.BackColor = Color.LightCyan
            Case "上前梁"
                Label_v_Gu.BackColor = Color.LightCyan
                Label_h_GuD.BackColor = Color.LightCyan
            Case "下左梁"
                Label_v_GdL.BackColor = Color.LightCyan
                Label_h_GdL.BackColor = Color.LightCyan
            Case "下右梁"
                Label_v_GdR.BackColor = Color.LightCyan
                Label_h_GdR.BackColor = Color.LightCyan
            Case "下奥梁"
                Label_h_GdU.BackColor = Color.LightCyan
            Case "下前梁"
                Label_v_Gd.BackColor = Color.LightCyan
                Label_h_GdD.BackColor = Color.LightCyan
        End Select

    End Sub

    ''' <summary>
    ''' Swaps which text boxes look editable depending on whether the calculation choice contains
    ''' "内法長さ". In that mode the connection-level and beam boxes get the Control colour and the six
    ''' direct-input boxes get Window. Otherwise the colours are reversed, and every beam "fu" box
    ''' is LightCyan instead of Window.
    ''' </summary>
    Private Sub Text_BackColor_Set()
        ' InStr returns 0 when the phrase is absent, so any Combo_calc text that contains the
        ' phrase, even with other words around it, selects this branch.
        If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
            up_lvl.BackColor = SystemColors.Control
            dn_lvl.BackColor = SystemColors.Control
            gu_fu_L.BackColor = SystemColors.Control
            gu_lv_L.BackColor = SystemColors.Control
            gu_fu_R.BackColor = SystemColors.Control
            gu_lv_R.BackColor = SystemColors.Control
            gu_fu_U.BackColor = SystemColors.Control
            gu_lv_U.BackColor = SystemColors.Control
            gu_fu_D.BackColor = SystemColors.Control
            gu_lv_D.BackColor = SystemColors.Control
            gd_fu_L.BackColor = SystemColors.Control
            gd_lv_L.BackColor = SystemColors.Control
            gd_fu_R.BackColor = SystemColors.Control
            gd_lv_R.BackColor = SystemColors.Control
            gd_fu_U.BackColor = SystemColors.Control
            gd_lv_U.BackColor = SystemColors.Control
            gd_fu_D.BackColor = SystemColors.Control
            gd_lv_D.BackColor = SystemColors.Control
            pan_uph.BackColor = SystemColors.Window
            uch.BackColor = SystemColors.Window
            pan_dnh.BackColor = SystemColors.Window
            c_gl.BackColor = SystemColors.Window
            fc_h.BackColor = SystemColors.Window
            fc_gl.BackColor = SystemColors.Window

        Else
            up_lvl.BackColor = SystemColors.Window
            dn_lvl.BackColor = SystemColors.Window
            gu_fu_L.BackColor = Color.LightCyan
            gu_lv_L.BackColor = SystemColors.Window
            gu_fu_R.BackColor = Color.LightCyan
            gu_lv_R.BackColor = SystemColors.Window
            gu_fu_U.BackColor = Color.LightCyan
            gu_lv_U.BackColor = SystemColors.Window
            gu_fu_D.BackColor = Color.LightCyan
            gu_lv_D.BackColor = SystemColors.Window
            gd_fu_L.BackColor = Color.LightCyan
            gd_lv_L.BackColor = SystemColors.Window
            gd_fu_R.BackColor = Color.LightCyan
            gd_lv_R.BackColor = SystemColors.Window
            gd_fu_U.BackColor = Color.LightCyan
            gd_lv_U.BackColor = SystemColors.Window
            gd_fu_D.BackColor = Color.LightCyan
            gd_lv_D.BackColor = SystemColors.Window
            pan_uph.BackColor = SystemColors.Control
            uch.BackColor = SystemColors.Control
            pan_dnh.BackColor = SystemColors.Control
            c_gl.BackColor = SystemColors.Control
            fc_h.BackColor = SystemColors.Control
            fc_gl.BackColor = SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' Splits the element file at In_path into one temp file per group. A group is the text before
    ''' the first Ele_k on a line, and it opens with a line that also contains "区分番号". A missing or
    ''' zero-length file makes this do nothing.
    ''' </summary>
    Private Sub Rc_Kobetu_Col_Development(ByVal In_path As String)

        If Len(Dir(In_path)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input) 'エレメントファイルオープン

                Dim buf As String
                Dim Temp As String = ""
                ' Lines without Ele_k, or with a blank prefix, are skipped. Lines whose prefix is
                ' not the current group are also dropped, including any that come before the first
                ' header.
                Do Until EOF(11)
                    buf = LineInput(11)
                    If InStr(1, buf, Ele_k) <> 0 Then
                        Dim mae As String = ""
                        ' For buf = "C1" & Ele_k & "区分番号..." the prefix is "C1". Because of the
                        ' -1, a line that starts with Ele_k yields an empty prefix.
                        mae = Mid(buf, 1, InStr(1, buf, Ele_k) - 1)
                        If Len(Trim(mae)) > 0 Then
                            If InStr(1, buf, "区分番号") <> 0 Then
                                ' File 1 is closed before each header but the first, which has
                                ' nothing to close.
                                If Temp.Length > 0 Then
                                    FileClose(1)
                                End If
                                Temp = mae
                                ' The copy routine rebuilds this same name as Taitol_<code>.tmp.
                                Dim Tmp_path As String = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Temp) & ".tmp"  'UPされる先
                                ' OpenMode.Output truncates any earlier temp file of the same
                                ' name, so a group repeated in the input keeps only its last
                                ' block.
                                FileOpen(1, Tmp_path, OpenMode.Output)
                                PrintLine(1, buf)
                            Else
                                If mae = Temp Then
                                    PrintLine(1, buf)
                                End If
                            End If
                        End If
                    End If
                Loop
                ' This closes the last group's file, which the loop leaves open because only a
                ' following header would close it.
                FileClose(1)
                FileClose(11)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Centres columns 0, 1, 3, 4 and 5 but leaves column 2 with its default alignment. It also
    ''' tints the headers and columns 0, 1 and 5.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

        Dim i As Short
        ' The loop bound is inclusive, so the grid must already have Grid1_Col_n + 1 columns or
        ' Columns(i) throws.
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp


        ' MouseButtons.Left is &H100000 and MouseButtons.Right is &H200000. Integer division
        ' therefore gives 1 for left and 2 for right, and only a right-button release shows the
        ' context menu.
        Dim KeyButton As Short = eventArgs.Button \ &H100000 'eventArgs.Buttonを1048576で割る
        Dim ShiftButton As Short = Control.ModifierKeys \ &H10000
        If KeyButton = 2 Then
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) expects.
            Dim P As Point = Control.MousePosition
            ContextMenuStrip1.Show(P)
        End If

    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click

        ' Inserts an empty row at the current row's index, which pushes the current row down by
        ' one. CurrentCell must be set, since its RowIndex is read.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)


    End Sub

    ''' <summary>
    ''' Copies the current row as a group in two ways. First, the group's per-key temp file written
    ''' by Rc_Kobetu_Col_Development is duplicated under a Top_Copy_ prefix. Second, the row and the
    ''' form's text boxes are written to Top_Copy_element_r.tmp, one line per section, in the same
    ''' prefix-Ele_k layout that the splitter reads.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        Dim i As Short
        Dim Botton_space As Boolean = False
        Dim ch, ch2 As String
        Dim listdata As String

        ' A blank column 1 on the current row aborts the copy with a message before any file is
        ' touched.
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then Botton_space = True
        If Botton_space = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Column 0 holds the group key. It names both temp files and starts every output line, so
        ' a blank key ends the copy silently.
        DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Not Len(Trim(DataGridview1_Copy_No)) > 0 Then
            Exit Sub
        End If

        ch = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        ch2 = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        ' The temp copy is made only when the source exists and is non-empty. Otherwise the
        ' element file below is still written.
        If Len(Dir(ch)) > 0 Then
            If FileLen(ch) > 0 Then
                FileCopy(ch, ch2)
            End If
        End If

        ' This is a relative name, so the file lands in the process's current directory rather
        ' than under Data_Dir.
        Dim fil As String = "Top_Copy_element_r.tmp"
        Dim ken As String
        ' With key "C1", each line begins "C1" & Ele_k & section name. That matches the prefix
        ' test in Rc_Kobetu_Col_Development.
        ken = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        listdata = ""
        FileOpen(11, fil, OpenMode.Output)
        If Not Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then Exit Sub

        listdata = ken & "区分番号"
        ' Writes every grid column from 0 through Grid1_Col_n after the header marker, so the line
        ' carries Grid1_Col_n + 1 values.
        For i = 0 To Grid1_Col_n
            listdata = listdata & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, listdata)

        listdata = ken & "柱配置"
        ' The values go in this fixed order: cfu, kaidaka, then the calculation choice. Any reader
        ' of this line depends on the order.
        listdata = listdata & Ele_k & cfu.Text & Ele_k & kaidaka.Text & Ele_k & Combo_calc.Text
        PrintLine(11, listdata)

        listdata = ken & "直接入力値"
        ' The six direct-input values are written in a different order from their layout in
        ' Text_BackColor_Set: uch comes first, then the two panel heights, c_gl, fc_h and fc_gl.
        listdata = listdata & Ele_k & uch.Text & Ele_k & pan_uph.Text & Ele_k & pan_dnh.Text & Ele_k & c_gl.Text & Ele_k & fc_h.Text & Ele_k & fc_gl.Text
        PrintLine(11, listdata)

        listdata = ken & "柱頭接続部材"
        listdata = listdata & Ele_k & cfu_up.Text & Ele_k & up_lvl.Text
        PrintLine(11, listdata)
        listdata = ken & "柱脚接続部材"
        listdata = listdata & Ele_k & cfu_dn.Text & Ele_k & dn_lvl.Text
        PrintLine(11, listdata)

        ' Beam pairs (member, level) are written in the order L, R, D, U. D comes before U, unlike
        ' the order used in Text_BackColor_Set.
        listdata = ken & "柱頭梁配置"
        listdata = listdata & Ele_k & gu_fu_L.Text & Ele_k & gu_lv_L.Text
        listdata = listdata & Ele_k & gu_fu_R.Text & Ele_k & gu_lv_R.Text
        listdata = listdata & Ele_k & gu_fu_D.Text & Ele_k & gu_lv_D.Text
        listdata = listdata & Ele_k & gu_fu_U.Text & Ele_k & gu_lv_U.Text
        PrintLine(11, listdata)
        listdata = ken & "柱脚梁配置"
        listdata = listdata & Ele_k & gd_fu_L.Text & Ele_k & gd_lv_L.Text
        listdata = listdata & Ele_k & gd_fu_R.Text & Ele_k & gd_lv_R.Text
        listdata = listdata & Ele_k & gd_fu_D.Text & Ele_k & gd_lv_D.Text
        listdata = listdata & Ele_k & gd_fu_U.Text & Ele_k & gd_lv_U.Text
        PrintLine(11, listdata)

        ' The four wall slots 0–3 each contribute four fields, so this line holds 16 values after
        ' the section name.
        listdata = ken & "壁配置"
        listdata = listdata & Ele_k & wfu0.Text & Ele_k & wat0.Text & Ele_k & whh0.Text & Ele_k & wme0.Text
        listdata = listdata & Ele_k & wfu1.Text & Ele_k & wat1.Text & Ele_k & whh1.Text & Ele_k & wme1.Text
        listdata = listdata & Ele_k & wfu2.Text & Ele_k & wat2.Text & Ele_k & whh2.Text & Ele_k & wme2.Text
        listdata = listdata & Ele_k & wfu3.Text & Ele_k & wat3.Text & Ele_k & whh3.Text & Ele_k & wme3.Text
        PrintLine(11, listdata)

        ' File 11 is closed only here. The Top_Copy_ temp file is already complete because
        ' FileCopy finished before this file was opened.
        FileClose(11)

    End Sub

End Class
