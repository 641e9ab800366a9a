' Edits a master table held in a twelve-column grid, kept in a working file under Data_Dir and
' exchanged with a copy under Master_Dir. Load reads the "RC" work-type names and unit names into
' pick lists, then fills the grid from the working file; closing writes the grid back to that
' file. As each cell is entered the handlers remember its position and refill List_mas with that
' column's candidates; a click on the list writes the chosen text into that remembered cell. The
' copy, paste and delete menu items share one row buffer, so a delete can be followed by a paste,
' like a cut.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class Form_Mas_Katawaku

    Dim Taitol As String = "型枠"
    Dim ans As Microsoft.VisualBasic.MsgBoxResult
    Dim smsg As String = "" ' MsgBox用
    Dim kek As Double
    Dim smst As String
    Dim Data_path As String '（処理ファイル名称）入出力ファイル名称

    Dim wk_ksy_n As Integer 'SUB.工種読込み
    Dim wk_ksy_nam() As String

    ''' <summary>
    ''' Highest column index, not a count: every loop runs 0 To 11, so each row has 12 fields in the
    ''' grid and in the file.
    ''' </summary>
    Dim Grid301_Col_n As Short = 11
    Dim DataGrid301_Select_n As Integer
    ''' <summary>
    ''' Row buffer indexed (column, row) and shared by copy, delete and paste; DataGrid301_Select_n
    ''' holds how many of its rows are valid.
    ''' </summary>
    Dim DataGrid301_Select_y(,) As String
    ''' <summary>
    ''' Set on CellEnter so that List_mas_Click and CellEndEdit still know the cell the user was in
    ''' after focus has moved to the list.
    ''' </summary>
    Dim DataGrid301_Cell_X As Integer
    Dim DataGrid301_Cell_Y As Integer


    Private Sub Form_Mas_Katawaku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        ' Paired with Menu_Rock_Off in FormClosed.
        Call Menu_Rock_On()

        Data_path = Data_Dir & "\mas_Katawaku.dat"

        Call Set_DataGrid_Format()

        Dim i As Short
        Dim j As Short

        Dim err_msg As String = ""
        Call Get_Koj_Syu_master(err_msg) '工種マスター入力

        ' On a master read error the form stays open but neither pick list nor grid is loaded.
        If Len(Trim(err_msg)) > 0 Then
            smsg = err_msg & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '② SUB.工種読込み
        wk_ksy_n = 0
        ' Two passes: the first counts matching entries and the second fills the array. InStr
        ' matches "RC" at any position in the category. With three matches wk_ksy_n is 3 and the
        ' array holds slots 0 to 3; slots 0 to 2 get names and slot 3 stays empty, which
        ' Set_List_master skips.
        ReDim wk_ksy_nam(wk_ksy_n)
        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "RC") <> 0 Then
                wk_ksy_n += 1
            End If
        Next i
        ReDim wk_ksy_nam(wk_ksy_n)
        j = 0
        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "RC") <> 0 Then
                wk_ksy_nam(j) = mas_Koj_syu_nam(i)
                j = j + 1
            End If
        Next i

        Call Get_Tani_master()

        Call Get_Data()
    End Sub

    Private Sub Form_Mas_Katawaku_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Call Put_Data()
        Call Menu_Rock_Off()
    End Sub

    Private Sub Get_Data()
        ' A missing or zero-length file leaves the grid exactly as it is, without clearing it.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                ' Opening for Input does not create the file; the Dir and FileLen checks come
                ' first.
                FileOpen(1, Data_path, OpenMode.Input)

                Dim ln_dmy_Max As Short = 15
                Dim ln_dmy(ln_dmy_Max) As Object
                Dim line_data As String = ""
                Dim i As Integer = 0

                ' i counts grid rows only, separate from file lines, because lines whose first
                ' field is blank are skipped and add no row.
                DataGridView301.Rows.Clear()
                Do Until EOF(1)
                    line_data = LineInput(1)
                    ReDim ln_dmy(ln_dmy_Max)
                    ' ln_dmy is re-dimensioned for each line so fields from a longer earlier line
                    ' cannot carry into a shorter one; only fields 0 to 11 are used.
                    Call Line_Analysis_IO(line_data, ln_dmy, ln_dmy_Max)
                    If Len(Trim(ln_dmy(0))) > 0 Then
                        DataGridView301.Rows.Add()
                        For j As Short = 0 To Grid301_Col_n
                            DataGridView301.Item(j, i).Value = ln_dmy(j)
                        Next
                        i = i + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub

    Private Sub Put_Data()
        ' Output mode truncates the file. Rows with a blank first column, such as the empty
        ' new-entry row, are not written, so they drop out on the next load.
        FileOpen(101, Data_path, OpenMode.Output)

        Dim mst_wrk As String = ""
        Dim i, j As Short

        For i = 0 To DataGridView301.RowCount - 1
            If Len(Trim(DataGridView301.Item(0, i).Value)) > 0 Then
                mst_wrk = Trim(DataGridView301.Item(0, i).Value)
                For j = 1 To Grid301_Col_n
                    ' Each field is trimmed and joined with the Ele_k separator, the same layout
                    ' Get_Data splits apart with Line_Analysis_IO.
                    mst_wrk += Ele_k & Trim(DataGridView301.Item(j, i).Value)
                Next
                PrintLine(101, mst_wrk)
            End If
        Next
        FileClose(101)
    End Sub

    Private Sub Set_DataGrid_Format()
        Dim i As Short
        For i = 0 To Grid301_Col_n
            ' Sorting is disabled, so the order of grid rows is always the order written to the
            ' file.
            DataGridView301.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView301.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(8).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(9).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(10).DefaultCellStyle.BackColor = Color.LightGray
    End Sub

    Private Sub DataGridView301_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' When Edit_On_New_Row returns True this handler does nothing more.
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        '"*  "緩み-----------------------
        If DataGridView301.CurrentCellAddress.Y > 0 Then
            If DataGridView301.CurrentCellAddress.X = 0 Then
                ' Typing "*" in the first column of any row but the top one copies every column of
                ' the row above into it, including the first, so the "*" is replaced. The check
                ' reads the row saved on CellEnter, but the copy goes to the current row.
                If Trim(DataGridView301.Item(0, DataGrid301_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid301_Col_n
                        DataGridView301.Item(i, DataGridView301.CurrentCellAddress.Y).Value = _
                                DataGridView301.Item(i, DataGridView301.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If
    End Sub

    '*** DataGridView301. ***
    Private Sub DataGridView301_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' Only row header cells (column index -1) are painted here; the 1-based row number is
        ' drawn right-aligned inside a 2-pixel inset, and Handled stops the default drawing.
        If e.ColumnIndex < 0 And 0 <= e.RowIndex Then
            ' ヘッダセルのバックグラウンドを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' セルのサイズと位置を取得する
            Dim cellRect As Rectangle = e.CellBounds
            ' セルの比率分だけサイズを小さくした RECTを作る
            cellRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                cellRect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        ' Inserts an empty row above the current row, so existing rows shift down by one.
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub

    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Each copy replaces the buffer. Rows are stored in the order SelectedRows enumerates
        ' them, j being 0, 1, and so on.
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

        Dim i As Short
        Dim j As Short = 0
        For Each row As DataGridViewRow In DataGridView301.SelectedRows
            For i = 0 To Grid301_Col_n
                DataGrid301_Select_y(i, j) = DataGridView301.Item(i, row.Index).Value
            Next
            j += 1
        Next
    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim i_work, j_work As Short
            Dim Row_n As Integer = 0
            Row_n = DataGridView301.CurrentCell.RowIndex
            ' Runs the buffer from its last index down to 0 while the insert point moves down by
            ' one each time, so the block comes out in reverse buffer order. With A at index 0, B
            ' at index 1 and row 5 current, B lands at row 5, A at row 6, and the old row 5
            ' becomes row 7.
            For j_work = DataGrid301_Select_n - 1 To 0 Step -1
                DataGridView301.Rows.Insert(Row_n)
                For i_work = 0 To Grid301_Col_n
                    DataGridView301.Item(i_work, Row_n).Value = DataGrid301_Select_y(i_work, j_work)
                Next
                Row_n += 1
            Next
            ' Cancel falls through with the same result as No. The buffer is kept, so the same
            ' rows can be pasted again.
            Exit Sub
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' The deleted rows are kept in the buffer so that a later paste can put them back.
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            Dim i As Integer
            Dim j As Integer = 0
            ' Any error in the loop is ignored and the loop carries on with the next row.
            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView301.SelectedRows
                If row.IsNewRow Then Continue For
                For i = 0 To Grid301_Col_n
                    DataGrid301_Select_y(i, j) = DataGridView301.Item(i, row.Index).Value
                Next
                j += 1
                DataGridView301.Rows.Remove(DataGridView301.Rows(row.Index))
            Next
            ' Set from j rather than the selected count because the new-entry row is skipped and
            ' never stored.
            DataGrid301_Select_n = j
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub DataGridView301_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        ' Integer division by &H100000 turns MouseButtons.Left into 1 and MouseButtons.Right into
        ' 2.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = (System.Windows.Forms.Control.ModifierKeys) \ &H10000
        If Button = 2 Then 'If the right mouse button was clicked then..
            Dim cur_posit As Point = System.Windows.Forms.Control.MousePosition
            ' With no selected cell all four items are shown disabled, since each of them works on
            ' the current cell or the selected rows.
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            Else
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            End If
            ' MousePosition is in screen coordinates, which is what Show with a single Point
            ' expects.
            ContextMenuStrip301.Show(cur_posit)
        End If
    End Sub

    Private Sub DataGridView301_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGridView301.ImeMode = Windows.Forms.ImeMode.Off
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        ' The list is rebuilt for every cell entered, so its candidates always match the current
        ' column.
        Call Set_List_master()
    End Sub

    Private Sub DataGridView301_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView301.KeyDown
        If e.KeyData = Keys.Insert Then
            ' Insert adds an empty row above, the same as the context menu item.
            DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Enter Then 'Enterキーが押されたか調べる
            'イベントをキャンセルする
            e.Handled = True
            'TABキーを送る
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Set_List_master()
        Dim i As Short = 0
        List_mas.Sorted = False
        List_mas.Items.Clear()

        ' Columns 3, 5, 8, 9 and 10 match no case and get an empty list, so those cells are only
        ' filled by typing.
        Select Case DataGridView301.CurrentCellAddress.X
            Case 0 '区分
                List_mas.Items.Add("型枠")
                List_mas.Items.Add("その他")

            Case 1 '工種
                ' Runs to wk_ksy_n inclusive; the blank-name check skips the unfilled last slot.
                For i = 0 To wk_ksy_n
                    If Len(Trim(wk_ksy_nam(i))) > 0 Then
                        List_mas.Items.Add(wk_ksy_nam(i))
                    End If
                Next

            Case 2 '項目
                List_mas.Items.Add("普通型枠")
                List_mas.Items.Add("打放し型枠")
                List_mas.Items.Add("化粧打放し型枠")
                List_mas.Items.Add("曲面型枠")
                List_mas.Items.Add("曲面打放し型枠")
                List_mas.Items.Add("円筒型枠")
                List_mas.Items.Add("円筒打放し型枠")
                List_mas.Items.Add("止水板")
                List_mas.Items.Add("無収縮ﾓﾙﾀﾙ型枠")
                List_mas.Items.Add("構造ｽﾘｯﾄ")


            Case 4
                List_mas.Items.Add("基礎部")
                List_mas.Items.Add("上部")

            Case 6 '単位
                For i = 0 To mas_Tan_n
                    ' Only column 0 of each unit master row is offered.
                    If Len(Trim(mas_Tan_nam(i, 0))) > 0 Then
                        List_mas.Items.Add(mas_Tan_nam(i, 0))
                    End If
                Next

            Case 7
                List_mas.Items.Add("運搬に加算")

            Case 11
                List_mas.Items.Add("型枠数量")

        End Select
    End Sub

    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        ' A click on empty list space gives index -1 and changes nothing.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        DataGridView301.Item(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(List_mas.Items(List_mas.SelectedIndex))
    End Sub

    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        Dim smsg As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult
        Dim Data_m_path As String = Master_Dir & "\mas_Katawaku.dat" '（処理ファイル名称）入出力ファイル名称

        ' One row or fewer is taken as no data to publish.
        If DataGridView301.RowCount <= 1 Then
            smsg = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "既存の<型枠ﾏｽﾀｰ>を上書きします。よろしいですか？"
        ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The grid is first saved to the working file, and that file is then copied over the
            ' master, so the master receives exactly what Put_Data wrote.
            Put_Data()
            FileCopy(Data_path, Data_m_path)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click
        Dim smsg As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult
        Dim Data_m_path As String = Master_Dir & "\mas_Katawaku.dat" '（処理ファイル名称）入出力ファイル名称

        ' Dir returns an empty string when no file matches, so a zero length means the master file
        ' does not exist.
        If Len(Dir(Data_m_path)) <= 0 Then
            smsg = "<型枠ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<型枠ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        ans = MessageBox.Show(smsg, Me.Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The working file is overwritten before reloading. Because Get_Data clears the grid,
            ' the rows on screen are replaced, and any unsaved edits are lost.
            FileCopy(Data_m_path, Data_path)
            Call Get_Data()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Parameters have no types and are late-bound under Option Strict Off; the message box always
    ''' has an OK button only.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
