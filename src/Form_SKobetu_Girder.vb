' Handles editing of DataGridView101, a grid of calculation rows, and the form's supporting tasks.
' On cell entry it reloads the formula templates for the current DataGridView1 row. On edit end it
' can copy the row above, recompute a bolt length, warn about byte-length limits and then
' recalculate. A right-click menu inserts, copies, pastes and deletes rows through the shared
' HiroiGrid_Select_y / HiroiGrid_Select_n buffer: copy and delete fill it, and paste reads it. The
' file also fills blank joint and sig boxes, and copies master files into the data directory where
' they are missing or empty.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    '                        private
    '

    '

    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        '現在のX座標　現在のy座標
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        ' The cell address is kept in form-level fields so that code outside this handler can read
        ' the position last entered.
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        ' Only columns 7 through 11 force the IME off; entering any other column leaves the grid's
        ' ImeMode as it already was.
        Select Case DataGrid101_Cell_X
            Case 7 To 11
                DataGridView101.ImeMode = ImeMode.Off
        End Select

        ' This runs on every cell entry, so the template lists are rebuilt each time the user
        ' moves between cells, not only when the row changes.
        master_nam = "手計算"
        Set_List_master()    'ComboBox_101-106　に ﾏｽﾀｰ部分「手計算」に登録してある数式定型をｾｯﾄする
        ' Column 6 of the current DataGridView1 row is the argument for the formula templates.
        ' The row DataGridView1 last entered: under Mono this grid's CellEnter also comes before Load,
        ' when DataGridView1 has no current cell yet.
        Get_Tategu_Data(DataGridView1.Item(6, DataGrid1_Cell_Y).Value) '数式定型を入力するための引数

    End Sub
    Private Sub DataGridView101_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' When Edit_On_New_Row returns True, the rest of this handler is skipped; the handler
        ' passes its own address to that call.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        Dim i As Short

        '部材名完成長さheiz_t2  *マーク　があったら 直上行と同じデータとする
        If Me.DataGridView101.CurrentCellAddress.Y > 0 Then  '行番号
            ' Only rows below the first get here. The copy covers every column, including the one
            ' just edited, so the leading "*" is itself overwritten by the value from the row
            ' above.
            If Mid(DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1) = "*" Then   '-1 上の行と同じ
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                Next
            End If
        End If


            ' A column 5 edit is rewritten only when every condition holds: the part name is the
            ' bolt name, the spec is HTB or the plain-bolt spec, the size contains "M", and the
            ' length contains both "L=" and "+". For "L=20+16", InStr finds "L=" at 1, so Mid
            ' starts at 3 and old_len becomes "20+16".
            If DataGridView101.CurrentCellAddress.X = 5 Then   '型の部材名

                Dim BuzaiNam As String
                Dim HinKikaku As String
                Dim HinNum As String
                Dim HinSizi As String
                Dim BuzaiLng As String
                BuzaiNam = DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value
                HinKikaku = DataGridView101.Item(2, DataGridView101.CurrentCellAddress.Y).Value
                HinNum = DataGridView101.Item(3, DataGridView101.CurrentCellAddress.Y).Value
                HinSizi = DataGridView101.Item(4, DataGridView101.CurrentCellAddress.Y).Value
                BuzaiLng = DataGridView101.Item(5, DataGridView101.CurrentCellAddress.Y).Value
                If BuzaiNam = "ﾎﾞﾙﾄ" Then
                    If HinKikaku = "HTB" Or HinKikaku = "普通ﾎﾞﾙﾄ" Then
                        ' An empty grade falls back to Steel_htb_zai only in this local variable;
                        ' column 3 of the grid is not changed.
                        If Len(Trim(HinNum)) > 0 Then Else HinNum = Steel_htb_zai
                        If InStr(1, HinSizi, "M") <> 0 Then
                            If InStr(1, BuzaiLng, "L=") <> 0 Then
                                If InStr(1, BuzaiLng, "+") <> 0 Then
                                    Dim cap_len As String = ""
                                    Dim old_len As String = Mid(BuzaiLng, InStr(1, BuzaiLng, "L=") + 2)
                                    Dim new_len As Double = 0.0
                                    Calc_Bolt_Length(HinKikaku, HinSizi, HinNum, old_len, new_len, cap_len)
                                    ' A non-empty cap_len is shown as a message and the cell keeps
                                    ' what the user typed; only an empty cap_len lets new_len
                                    ' replace it.
                                    If Len(Trim(cap_len)) > 0 Then
                                        ans = MessageBox.Show(cap_len, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Else
                                        ' Str puts a leading space before a positive number, so
                                        ' Trim is needed to get "L=36" rather than "L= 36".
                                        DataGridView101.Item(5, DataGridView101.CurrentCellAddress.Y).Value = ("L=" + Trim(Str(new_len)))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

        ' These checks only warn; the over-long text stays in the cell. For example, 25 full-width
        ' characters count as 50 bytes, which exceeds the 40 allowed for a formula.
        If Me.DataGridView101.CurrentCellAddress.X = 7 Then '計算式のバイト数
            Dim n1 As Short
            n1 = LenB(Trim(DataGridView101.Item(7, DataGridView101.CurrentCellAddress.Y).Value))  '全角文字が2バイト扱い
            If n1 > 40 Then
                smsg = "計算式が半角<" & n1 & ">文字です。max半角<40>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            '--------------------9/19
        ElseIf Me.DataGridView101.CurrentCellAddress.X = 8 Then 'A
            Dim n1 As Short
            n1 = LenB(Trim(DataGridView101.Item(8, DataGridView101.CurrentCellAddress.Y).Value))  '全角文字が2バイト扱い
            If n1 > 3 Then
                smsg = "代入変数が半角<" & n1 & ">文字です。max半角<3>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf Me.DataGridView101.CurrentCellAddress.X = 12 Then '解説のバイト数
            Dim n1 As Short
            n1 = LenB(Trim(DataGridView101.Item(12, DataGridView101.CurrentCellAddress.Y).Value))  '全角文字が2バイト扱い
            If n1 > 20 Then
                smsg = "解説が半角<" & n1 & ">文字です。max半角<20>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
        ' The recalculation runs after every edit, including ones that produced a warning.
        Calc_Keisan_Tekei()
    End Sub

    Private Sub DataGridView101_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView101.MouseUp
        ' Integer division maps the MouseButtons flag to a small number: Right (&H200000) gives 2
        ' and Left (&H100000) gives 1. In the same way, the Shift modifier (&H10000) gives 1.
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then  '右ボタン

            Dim MousePointer As System.Drawing.Point
            MousePointer = Control.MousePosition
            ' All four row commands are enabled together only when at least one cell is selected.
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If
            ' Control.MousePosition is in screen coordinates, which is what this Show overload
            ' expects.
            ContextMenuStrip_101.Show(MousePointer)
        End If
    End Sub

    Private Sub DataGridView101_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        ' ColumnIndex below 0 is the row header. RowIndex at or above 0 skips the column-header
        ' row, so only data rows get a 1-based number.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '描画範囲を狭める
            Dim rect As Rectangle = e.CellBounds
            ' The text rectangle is shrunk by 2 pixels on each side so the right-aligned number
            ' does not touch the border.
            rect.Inflate(-2, -2)
            '行番号を描画
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Marking the event handled stops the default header painting from drawing over the
            ' number.
            e.Handled = True '描画が完了した
        End If
    End Sub

    Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加100ToolStripMenuItem.Click
        ' The new blank row goes at the current row's index, so it appears above the current row.
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub

    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        Dim row As DataGridViewRow
        Dim i As Short
        Dim j As Short
        Dim k As Boolean

        '
        '2010/04/28 追加 ▼
        j = 0
        ' k becomes True as soon as any selected row has a non-blank cell; if every selected cell
        ' is blank, the buffer keeps its previous contents.
        k = False
        For Each row In DataGridView101.SelectedRows
            For i = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(i, row.Index).Value)) > 0 Then
                    k = True
                    Exit For
                End If
            Next
            If k Then Exit For
        Next
        If Not k Then
            ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '2010/04/28 追加 ▲
        HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' ReDim without Preserve discards whatever an earlier copy or delete stored.
        ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)
        For Each row In DataGridView101.SelectedRows
            For i = 0 To Grid101_Col_n
                ' Column 8 is not stored, so the buffer slot stays Nothing and a pasted row gets
                ' an empty column 8.
                If i <> 8 Then
                    HiroiGrid_Select_y(i, j) = DataGridView101.Item(i, row.Index).Value
                End If
            Next i
            j = j + 1
        Next

    End Sub

    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click

        Dim h As Short
        Dim k As Short
        '-----------------


        If HiroiGrid_Select_n <= 0 Then
            ' HiroiGrid_Select_n is set only by copy or delete, so pasting before either has run
            ' stops here.
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes inserts rows; No and Cancel still fall through to the recalculation.
        If ans = MsgBoxResult.Yes Then
            Dim k2 As Short
            Dim j As Integer = 0
            j = DataGridView101.CurrentCell.RowIndex

            ' k counts down while j counts up, so the buffer is pasted in reverse. With three
            ' buffered rows and the current row at 5, buffer row 2 lands at 5, row 1 at 6 and row
            ' 0 at 7.
            For k = HiroiGrid_Select_n - 1 To 0 Step -1  'HiroiGrid_Select_n= 挿入したい行の数
                DataGridView101.Rows.Insert(j)
                For h = 0 To Grid101_Col_n
                    DataGridView101.Item(h, j).Value = HiroiGrid_Select_y(h, k)
                Next h
                j = j + 1

            Next k
        End If
        Calc_Keisan()
    End Sub

    Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除100ToolStripMenuItem.Click

        Dim i As Integer
        Dim j As Integer

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Deleted rows are saved into the same buffer, so they can be pasted back afterwards.
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)
            '
            Dim row As DataGridViewRow
            j = 0
            ' From here on, any runtime error is skipped silently and the loop goes on with the
            ' next statement.
            On Error Resume Next
            For Each row In DataGridView101.SelectedRows
                For i = 0 To Grid101_Col_n
                    HiroiGrid_Select_y(i, j) = DataGridView101.Item(i, row.Index).Value
                Next i
                j = j + 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(row.Index))
            Next
        ElseIf ans = MsgBoxResult.No Then
            ' No leaves without recalculating, while Cancel falls through to Calc_Keisan like Yes.
            Exit Sub
        End If
        Calc_Keisan()
    End Sub

    Private Sub Get_Gir_jnt_sig()
        Dim Err_f As Boolean

        ' Gir_Ste_jnt and Gir_Ste_sig are read after this call; index 0 fills the left boxes and
        ' index 1 the right.
        Gir_Ele_Get(gfu.Text, "", gfu.Text, Err_f)
        ' Only blank boxes take the looked-up values, so anything the user already typed is kept.
        If Len(Trim(jntL.Text)) > 0 Then Else jntL.Text = Gir_Ste_jnt(0)
        If Len(Trim(jntR.Text)) > 0 Then Else jntR.Text = Gir_Ste_jnt(1)
        If Len(Trim(sigL.Text)) > 0 Then Else sigL.Text = Gir_Ste_sig(0)
        If Len(Trim(sigR.Text)) > 0 Then Else sigR.Text = Gir_Ste_sig(1)

    End Sub

    Private Sub Copy_S_master()


        '         コピーＦORｘｘｘ.ｙｙｙdataする為のサブルーチン

        Dim output As String
        Dim FileFullPath As String
        Dim msg As String
        Dim ans As MsgBoxResult
        Dim f1 As String = ""
        Dim f2 As String = ""
        Dim File_name As String = ""
        Dim i As Short
        ' Indices 0 to mas_koz_n come from mas_koz_file, and the extra last pass handles the fixed
        ' file mas_Ste_Zai.dat.
        For i = 0 To mas_koz_n + 1
            Select Case i
                Case 0 To mas_koz_n
                    File_name = mas_koz_file(i)
                Case mas_koz_n + 1
                    File_name = "mas_Ste_Zai.dat"
                Case Else
                    Exit For
            End Select
            f1 = Master_Dir + "\" + File_name
            f2 = Data_Dir + "\" + File_name
            Dim File_Err_f As Boolean = False
            ' A data file that is missing or zero-length is treated the same way. An existing
            ' non-empty data file is never overwritten.
            If Not Len(Dir(f2, FileAttribute.Normal)) > 0 Then   'Dirが0 or Fflen=0なら.onfileは作られていない
                File_Err_f = True
            ElseIf Not FileLen(f2) > 0 Then
                File_Err_f = True
            End If
            If File_Err_f Then
                Dim File_Err_f2 As Boolean = False
                If Not Len(Dir(f1, FileAttribute.Normal)) > 0 Then   'Dirが0 or Fflen=0なら.onfileは作られていない
                    File_Err_f2 = True
                ElseIf Not FileLen(f1) > 0 Then
                    File_Err_f2 = True
                End If
                ' A missing or empty master file only produces a message, and the loop goes on to
                ' the next file.
                If File_Err_f2 Then
                    output = "Master_Dirに<" & File_name & ">が見当たりません。"
                    ans = MessageBox.Show(output, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' FileCopy overwrites the zero-length data file in place when one exists.
                    FileCopy(f1, f2)

                End If
            End If

        Next
    End Sub
End Class
