' Handles the grid on this form and fills the pick-list List_mas from shared master arrays. When a
' cell is entered, DataGridView1_CellEnter stores the cell position and the column-0 number in
' shared fields, sets master_nam from the column and calls Set_List_master, which uses that
' selector string to choose which arrays fill the list. DataGridView1_CellEndEdit later compares
' the edited number with the value saved on entry, so CellEnter must run first for its change
' guard to work. Editing column 1 writes gfu.Text, which raises Gfu_TextChanged to refill the
' girder section labels and text boxes. CellPainting draws row numbers in the row headers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System

Partial Public Class Form_SKobetu_Gir
	Inherits System.Windows.Forms.Form
	
    'GRID_初期値設定
    '-------------------------------------
    '-------------------------------------
    '-------------------------------------

    '-------------------------------------

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        '********************************************************************************
        '概要:対象項目が選択された時の処理
        '引数 sender : 呼び出し元のオブジェクト
        '    e      : イベントパラメータ
        '戻り値：なし
        '********************************************************************************

        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        ' The position is kept in form-level fields so other methods of the form can use the
        ' active cell after this event returns.
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        ' This snapshot of the column-0 number is what CellEndEdit compares the edited value
        ' against. It is empty when the row has no number yet, which turns that guard off.
        check_Top_no = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)

        ' A blank number calls Clr_Text("0") and a new row calls Clr_Text("1"). A new row with a
        ' blank number gets both calls, in that order.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Call Clr_Text("0")
        End If

        If DataGridView1.CurrentRow.IsNewRow Then
            Call Clr_Text("1")
        End If

        'IMEモードプロパティをオフにして、日本語入力できないようにする
        Select Case DataGrid1_Cell_X
            ' Only columns 0 and 5 set ImeMode to Off. Nothing in this method sets it back, so the
            ' grid keeps Off after leaving those columns.
            Case 0, 5
                DataGridView1.ImeMode = ImeMode.Off
        End Select

        Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        ' Manual_Kutai_Get runs only when the row already has a number. It gets the trimmed number
        ' and an empty second argument.
        If Len(Trim(Top_select)) > 0 Then Call Manual_Kutai_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")

        ' Columns 1, 6, 3 and 4 map to selector strings. Any other column leaves master_nam empty,
        ' so Set_List_master matches no branch and the list is simply cleared. For example, column
        ' 3 gives "層名1", which contains "層名" and loads layer names. Column 1 contains "梁" and
        ' loads girder marks.
        master_nam = ""
        If DataGridView1.CurrentCellAddress.X = 1 Then
            master_nam = "区分梁符号"
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then
            master_nam = "工事区分"
        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then
            master_nam = "層名1"
        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then
            master_nam = "層名2"
        End If
        Call Set_List_master()
        master_pos = DataGrid1_Cell_Y

        'カーソルが層名２に来たとき層名１と一緒の時は二重入力を避ける為にフィールドをクリア
        If DataGridView1.CurrentCellAddress.X = 4 Then
            If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()
                End If
            End If
        End If


    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' When Edit_On_New_Row returns True, none of the checks, colouring or Put_Data below run
        ' for this edit.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim i_Grid As Short

        '確認項目を選ぶ
        If DataGridView1.CurrentCellAddress.X = 0 Then
            ' A blank number shows a warning, clears the snapshot and exits before the row
            ' colouring and Put_Data.
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                check_Top_no = ""
                Exit Sub
            End If

            ' This refuses to change a number that already existed when the cell was entered. For
            ' example, entering a row holding "12" and typing "15" shows the warning and puts "12"
            ' back. Rows that were blank on entry skip this guard.
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Trim(check_Top_no) <> Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If
            End If

            ' Every other row, the new row included, is compared by trimmed column-0 text. On the
            ' first match the cell and snapshot are cleared, Clr_Text(0) runs and the scan stops.
            ' The method then still goes on to colour the row and call Put_Data.
            Dim kb_i As Short
            Dim kbn_hantei As Boolean = False
            For kb_i = 0 To DataGridView1.RowCount - 1
                If kb_i <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1.Item(0, kb_i).Value) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Call Clr_Text(0)
                        Exit For
                    End If
                End If
            Next

        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then

            ' Setting gfu.Text raises Gfu_TextChanged only if the text actually changes. That
            ' handler refills the labels, and the next line then overwrites Label_G with the raw
            ' mark.
            gfu.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
            Label_G.Text = gfu.Text
            Call Get_Gir_jnt_sig()

            ' master_nam and master_pos are set here, but Set_List_master is not called, so
            ' List_mas keeps the entries loaded when the cell was entered.
            master_nam = "梁区分"
            master_pos = DataGridView1.CurrentCellAddress.Y
        End If

        ' This runs after every edit that gets past the early exits. If column 2 starts with "×",
        ' columns 0 to Grid1_Col_n turn light gray. Otherwise they turn white, and columns 0, 1
        ' and 5 get their own highlight colours.
        If Mid(DataGridView1.Item(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For i_Grid = 0 To Grid1_Col_n
                DataGridView1.Item(i_Grid, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
            Next
        Else
            For i_Grid = 0 To Grid1_Col_n
                DataGridView1.Item(i_Grid, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White
            Next
            DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan
        End If


        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Only row-header cells of real rows are handled. The default parts are painted first, then
    ''' RowIndex + 1 is drawn right-aligned, so index 0 shows "1". Setting Handled stops the grid
    ''' painting over the number.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '行番号を描画する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' The number's rectangle is shrunk by 2 pixels on every side so the text keeps clear
            ' of the header border.
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds List_mas from scratch using substring tests on master_nam in a fixed order, and the
    ''' first branch that matches wins. With Sorted off, items keep the order they were added. Each
    ''' loop runs from 0 up to and including its count variable, so those variables are treated as
    ''' the highest index.
    ''' </summary>
    Private Sub Set_List_master()
        Dim i As Short
        Dim Cmn_POS As Integer
        Dim strLine As String
        Dim MemLine_S As String

        Cmn_POS = 99
        strLine = ""

        List_mas.Sorted = False
        List_mas.Items.Clear()

        If InStr(1, master_nam, "通り名") <> 0 Then
            ' "X" in Combo_hou is tested before "Y". If neither appears, the list stays empty.
            ' Blank names are not filtered out in this branch.
            If InStr(1, Combo_hou.Text, "X") <> 0 Then
                For i = 0 To rc_vol_X_n
                    List_mas.Items.Add(rc_vol_X_nam(i))
                Next
            ElseIf InStr(1, Combo_hou.Text, "Y") <> 0 Then
                For i = 0 To rc_vol_Y_n
                    List_mas.Items.Add(rc_vol_Y_nam(i))
                Next
            End If
        ElseIf InStr(1, master_nam, "梁") Or InStr(1, master_nam, "柱") Then

            If InStr(1, master_nam, "梁") <> 0 Then
                For i = 0 To Gir_n
                    If Len(Trim(Gir_fu(i))) > 0 Then
                        Dim Na_Buf As String
                        Dim Ka_Buf As String

                        ' Each entry is FixStr of the trimmed mark with width 10, joined to FixStr
                        ' of the trimmed value with width 20.
                        Na_Buf = FixStr(Trim(Gir_fu(i)), 10)
                        Ka_Buf = FixStr(Trim(Gir_ste(i)), 20)

                        List_mas.Items.Add(Na_Buf + Ka_Buf)
                    End If
                Next
            End If
            If InStr(1, master_nam, "柱") <> 0 Then
                For i = 0 To Col_n
                    If Len(Trim(Col_fu(i))) > 0 Then
                        Dim Na_Buf As String
                        Dim Ka_Buf As String

                        Na_Buf = FixStr(Trim(Col_fu(i)), 10)
                        ' Col_ste_y is used when it is non-blank; otherwise Col_ste_x is used.
                        If Len(Trim(Col_ste_y(i))) > 0 Then
                            Ka_Buf = FixStr(Trim(Col_ste_y(i)), 20)
                        Else
                            Ka_Buf = FixStr(Trim(Col_ste_x(i)), 20)
                        End If
                        List_mas.Items.Add(Na_Buf + Ka_Buf)
                    End If
                Next
            End If

        ElseIf InStr(1, master_nam, "層名") <> 0 Then
            For i = 0 To rc_vol_Z_n
                If Len(Trim(rc_vol_Z_snm(i))) > 0 Then
                    List_mas.Items.Add(rc_vol_Z_snm(i))
                End If
            Next
        ElseIf InStr(1, master_nam, "工事区分") <> 0 Then
            For i = 0 To mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        List_mas.Items.Add(mas_Koj_kbn_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "継手") <> 0 Then
            For i = 0 To jntList_n
                If Len(Trim(jntList_nam(i))) > 0 Then
                    List_mas.Items.Add(jntList_nam(i))
                End If
            Next
        ElseIf InStr(1, master_nam, "仕口") <> 0 Then
            For i = 0 To sigList_n
                If Len(Trim(sigList_nam(i))) > 0 Then
                    List_mas.Items.Add(sigList_nam(i))
                End If
            Next
        ElseIf InStr(1, master_nam, "溶接") <> 0 Then
            ' A fixed list added in this exact order, with no master array involved.
            List_mas.Items.Add("HB1")
            List_mas.Items.Add("AB1")
            List_mas.Items.Add("HB2")
            List_mas.Items.Add("AB2")
            List_mas.Items.Add("HT1")
            List_mas.Items.Add("AT1")
            List_mas.Items.Add("HT2")
            List_mas.Items.Add("AT2")
            List_mas.Items.Add("HL1")
            List_mas.Items.Add("AL1")
            List_mas.Items.Add("HL2")
            List_mas.Items.Add("AL2")
            List_mas.Items.Add("F2")
            List_mas.Items.Add("P1")
            List_mas.Items.Add("P2")
            List_mas.Items.Add("FL1")
            List_mas.Items.Add("FL2")
            List_mas.Items.Add("FL3")
        ElseIf InStr(1, master_nam, "めっき") <> 0 Then
            ' "なし" is always the first entry. A name is listed when, after StrConv to upper case
            ' and then to hiragana, it contains "亜鉛".
            List_mas.Items.Add("なし")
            For i = 0 To else_n
                If Len(Trim(else_nam(i))) > 0 Then
                    If InStr(1, StrConv(StrConv(else_nam(i), VbStrConv.Uppercase, 0), VbStrConv.Hiragana, 0), "亜鉛") <> 0 Then
                        List_mas.Items.Add(else_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "錆止め") <> 0 Then
            List_mas.Items.Add("なし")
            For i = 0 To else_n
                If Len(Trim(else_nam(i))) > 0 Then
                    ' This branch and the next test the attribute array else_zok rather than the
                    ' name, each with its own keyword.
                    If InStr(1, else_zok(i), "防錆") <> 0 Then
                        List_mas.Items.Add(else_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "耐火") <> 0 Then
            List_mas.Items.Add("なし")
            For i = 0 To else_n
                If Len(Trim(else_nam(i))) > 0 Then
                    If InStr(1, else_zok(i), "被覆") <> 0 Then
                        List_mas.Items.Add(else_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "手計算") <> 0 Then
            Dim hantei_coz As String

            ' This branch depends on the current column of DataGridView101, not DataGridView1.
            Select Case DataGridView101.CurrentCellAddress.X
                Case 0
                    For i = 0 To mas_koz_n
                        If Len(Trim(mas_koz_name(i))) > 0 Then
                            List_mas.Items.Add(mas_koz_name(i))
                        End If
                    Next
                Case 1
                    For i = 0 To wk_ksy_n
                        If Len(Trim(wk_ksy_nam(i))) > 0 Then
                            List_mas.Items.Add(wk_ksy_nam(i))
                        End If
                    Next
                Case 3
                    For i = 0 To Steel_Zai_n
                        If Len(Trim(Steel_Zai_nam(i))) > 0 Then
                            List_mas.Items.Add(Steel_Zai_nam(i))
                        End If
                    Next
                Case 2

                    'エレメントの連番と名称を抱き合わせ
                    hantei_coz = Trim(DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value)

                    Dim MemLine As String
                    MemLine = ""
                    For i = 0 To mas_koz_n
                        If hantei_coz = mas_koz_name(i) Then
                            MemLine = Data_Dir & "\" & mas_koz_file(i)
                            Exit For
                        End If
                    Next

                    If Len(Trim(MemLine)) > 0 Then
                        If Len(Dir(MemLine)) > 0 Then
                            If FileLen(MemLine) > 0 Then

                                FileOpen(1, MemLine, OpenMode.Input)
                                Dim rec_max As Short
                                rec_max = 15
                                Dim MemBuf() As Object
                                ReDim MemBuf(rec_max)
                                Dim mel As String = ""
                                While Not EOF(1)
                                    mel = LineInput(1)
                                    ' MemBuf is re-dimensioned for each line so values from the
                                    ' previous line cannot carry over. With rec_max 15 it has 16
                                    ' slots, 0 to 15, filled by Line_Analysis_IO.
                                    ReDim MemBuf(rec_max)
                                    Call Line_Analysis_IO(mel, MemBuf, rec_max)

                                    ' Lines with a blank field 0 are skipped. An item is built as
                                    ' field 2, Ele_k, fields 3 and 4 joined, then Ele_k before
                                    ' each of fields 5, 6 and 7. When field 11 is non-blank, "★"
                                    ' and field 11 are appended.
                                    If Len(Trim(MemBuf(0))) > 0 Then
                                        MemLine_S = MemBuf(2) & Ele_k & MemBuf(3) & MemBuf(4) & Ele_k & MemBuf(5) & Ele_k & MemBuf(6) & Ele_k & MemBuf(7)
                                        If Len(Trim(MemBuf(11))) > 0 Then
                                            MemLine_S = MemLine_S & "★" & MemBuf(11)
                                        End If
                                        List_mas.Items.Add(MemLine_S)
                                    End If

                                End While
                                ' File number 1 is closed only after the whole file has been read.
                                FileClose(1)
                            End If
                        End If
                    End If
                ' Column 11 offers three fixed entries.
                Case 11
                    List_mas.Items.Add("3")
                    List_mas.Items.Add("切上0")
                    List_mas.Items.Add("切捨0")
            End Select

        End If
    End Sub

    Private Sub Gfu_TextChanged(sender As Object, e As EventArgs) Handles gfu.TextChanged


        ' All thirteen display controls are cleared first, so a blank mark leaves them empty after
        ' the early exit.
        gzfL.Text = ""
        gzfC.Text = ""
        gzfR.Text = ""
        gzwL.Text = ""
        gzwC.Text = ""
        gzwR.Text = ""
        jntL.Text = ""
        jntR.Text = ""
        sigL.Text = ""
        sigR.Text = ""
        Label_Gl.Text = ""
        Label_G.Text = ""
        Label_Gr.Text = ""


        If Len(Trim(gfu.Text)) <= 0 Then
            Exit Sub
        End If

        Dim Op_Ro_typ As Boolean

        ' Gir_Ele_Get fills the shared Gir_Ste_* arrays and Gir_Ste_Pos that are read below.
        ' Op_Ro_typ is passed in but not read afterward in this method.
        Call Gir_Ele_Get(gfu.Text, "", "", Op_Ro_typ)


        ' The layout depends on Gir_Ste_Pos. An exact "全断面" uses index 0 for left, centre and
        ' right. Containing "両端" uses index 0 for both ends and index 1 for the centre. Anything
        ' else uses 0, 1 and 2.
        If Gir_Ste_Pos = "全断面" Then

            Label_Gl.Text = Gir_Ste_koz(0)
            Label_G.Text = Gir_Ste_koz(0)
            Label_Gr.Text = Gir_Ste_koz(0)

            gzfL.Text = Gir_Ste_zaf(0)
            gzfC.Text = Gir_Ste_zaf(0)
            gzfR.Text = Gir_Ste_zaf(0)

            gzwL.Text = Gir_Ste_zaw(0)
            gzwC.Text = Gir_Ste_zaw(0)
            gzwR.Text = Gir_Ste_zaw(0)

        ElseIf InStr(1, Gir_Ste_Pos, "両端") <> 0 Then
            Label_Gl.Text = Gir_Ste_koz(0)
            Label_G.Text = Gir_Ste_koz(1)
            Label_Gr.Text = Gir_Ste_koz(0)

            gzfL.Text = Gir_Ste_zaf(0)
            gzfC.Text = Gir_Ste_zaf(1)
            gzfR.Text = Gir_Ste_zaf(0)

            gzwL.Text = Gir_Ste_zaw(0)
            gzwC.Text = Gir_Ste_zaw(1)
            gzwR.Text = Gir_Ste_zaw(0)
        Else

            Label_Gl.Text = Gir_Ste_koz(0)
            Label_G.Text = Gir_Ste_koz(1)
            Label_Gr.Text = Gir_Ste_koz(2)

            gzfL.Text = Gir_Ste_zaf(0)
            gzfC.Text = Gir_Ste_zaf(1)
            gzfR.Text = Gir_Ste_zaf(2)

            gzwL.Text = Gir_Ste_zaw(0)
            gzwC.Text = Gir_Ste_zaw(1)
            gzwR.Text = Gir_Ste_zaw(2)
        End If
        ' The joint and sig values always come from indexes 0 (left) and 1 (right), whatever the
        ' layout.
        jntL.Text = Gir_Ste_jnt(0)
        jntR.Text = Gir_Ste_jnt(1)
        sigL.Text = Gir_Ste_sig(0)
        sigR.Text = Gir_Ste_sig(1)


    End Sub


End Class
