' Form code for manual category entry. Each row of DataGridView1 is a category code, and each code
' has its own temp file. Manual_Kutai_Get loads that file into DataGridView1's current row,
' DataGridView2, DataGridView101 and the Futai box. The copy, paste, delete and on/off menu items
' edit rows through the shared "Top_Copy_element_r.tmp" file. Connection_Data joins the per-code
' files, in grid row order, into Data_path. Before Manual_Kutai_Get or the paste handler fills the
' detail grids, Clr_Text empties them so the row counters start at zero.
Option Strict Off
Option Explicit On


Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic
Imports System.IO


Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the combined data file by appending, in grid row order, every non-blank line of each
    ''' listed code's temp file. Rows with a blank code, a missing file or an empty file add
    ''' nothing.
    ''' </summary>
    Private Sub Connection_Data()

        Dim cname As String                                             '手入力用区分名称
        Dim dc As String
        Dim d_work As String
        Dim top_in_cou_600 As Integer                                       'データー数

        dc = ""

        ' Output goes to a work file first, so Data_path is only replaced once the new content is
        ' complete.
        d_work = Data_Dir & "\Temp\Manual_Kutai_Work.tmp"
        FileOpen(11, d_work, OpenMode.Output)

        '----------------------------------
        For g_row As Integer = 0 To DataGridView1.RowCount - 1

            ' Blank code cells are skipped, so empty rows between codes do not break the merge.
            If Len(Trim(DataGridView1.Item(0, g_row).Value)) > 0 Then

                cname = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, g_row).Value)) & ".tmp"

                If Len(Dir(cname)) > 0 Then

                    If FileLen(cname) > 0 Then

                        FileOpen(1, cname, OpenMode.Input)

                        Do Until EOF(1)

                            dc = LineInput(1)
                            ' Blank lines are dropped from the output, but they are still counted
                            ' in top_in_cou_600.
                            If Len(Trim(dc)) > 0 Then
                                PrintLine(11, dc)
                            End If

                            top_in_cou_600 = top_in_cou_600 + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next

        FileClose(11)                                                   ' Close work file.

        ' If every source was empty, the work file has zero length and the existing Data_path is
        ' kept unchanged.
        If Len(Dir(d_work)) > 0 Then
            If FileLen(d_work) > 0 Then
                If Len(Dir(Data_path)) > 0 Then
                    ' Rename fails when the target already exists, so the old Data_path is deleted
                    ' first.
                    Kill(Data_path)
                End If
                Rename(d_work, Data_path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the detail area for one code. In_mod "Copy" reads the Top_Copy_ file written by the
    ''' copy handler. Any other value reads the code's own temp file. A blank code, a missing file
    ''' or an empty file leaves the area cleared.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)

        Dim Fname As String
        Dim Flg As Object
        Dim temp() As Object

        ' Flg 0 tells Clr_Text to keep the code in column 0 of the current row.
        Flg = 0
        Call Clr_Text(Flg)

        If Len(Trim(In_no)) <= 0 Then
            Exit Sub
        End If

        Fname = ""
        If In_mod = "Copy" Then
            Fname = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            Fname = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If

        If Len(Dir(Fname)) <= 0 Then
            Exit Sub
        Else
            If FileLen(Fname) <= 0 Then
                Exit Sub
            End If
        End If

        FileOpen(201, Fname, OpenMode.Input)

        Dim Ele_maxcol As Short = 20
        ReDim temp(Ele_maxcol)

        Dim s As String
        Dim c0 As String
        Dim c1 As String
        Dim c1_n As Short

        Dim lin_no As Integer
        Dim lin_no101 As Integer

        s = ""
        c0 = ""
        c1 = ""
        c1_n = 0
        lin_no = 0
        lin_no101 = 0
        Do Until EOF(201)
            s = LineInput(201)
            ReDim temp(Ele_maxcol)
            ' Line_Analysis_IO splits a record into temp. temp(0) is the code, temp(1) is the
            ' record kind, and temp(2) onward are the field values, in the layout the copy handler
            ' writes.
            Call Line_Analysis_IO(s, temp, Ele_maxcol)
            c0 = temp(1)
            c1 = temp(2)
            Select Case c0
                Case "区分番号"
                    ' Column 0 is only overwritten when a mode is given and it is not "Copy". That
                    ' way a copied record does not replace the code of the row it lands on.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1.Item(0, DataGrid1_Cell_Y).Value = temp(0)
                    End If
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = temp(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = temp(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = temp(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = temp(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = temp(7)
                Case "固定変数"
                    ' The new row's index equals lin_no, because Clr_Text emptied the grid before
                    ' the loop. Field n of the record goes to column n (temp(n + 2)).
                    DataGridView2.Rows.Add()
ｼﾉﾑ_Loop1:
                    For c1_n = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(c1_n, lin_no).Value = temp(c1_n + 2)
                    Next
ｼﾉﾑ_Loop2:
                    lin_no = lin_no + 1
                Case "附帯"
                    ' A "附帯" record holds a single value in temp(2). If several appear, the last
                    ' one wins.
                    Futai.Text = temp(2)
                Case "拾い"
                    DataGridView101.Rows.Add()
ｼﾉﾑ_Loop101:
                    For c1_n = 0 To Grid101_Col_n
                        DataGridView101.Item(c1_n, lin_no101).Value = temp(c1_n + 2)
                    Next
ｼﾉﾑ_Loop102:
                    lin_no101 = lin_no101 + 1
            End Select
        Loop

        FileClose(201)

        If Module_Sharing_Element_Add.koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            ' Sizes the upper pane to fit the rows plus two, at 20 pixels each. For example, 3
            ' rows give (3 + 2) * 20 = 100.
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
        End If
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Resets the detail area. Flg = 1 also blanks the code in the current main-grid row. The
    ''' cursor fields of both detail grids go back to 0, so later row indexes start from the top.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)

        If Flg = 1 Then
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If

        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0

        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0

        Me.Futai.Text = ""

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView1.KeyDown

        ' Insert key adds an empty row above the current one, the same as the 追加 menu item.
        If (e.KeyData = Keys.Insert) Then
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
        ElseIf (e.KeyCode = Keys.Enter) Then
            '「Enter」キーが押された時は他のコントロールにフォーカスを移さないようにする
            e.Handled = True
            '「Tab」キーを押した時と同じ動作にする
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp
        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2. Left gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = &H2S Then
            ' マウスの右ボタンがクリックされた場合
            Dim p As Point = System.Windows.Forms.Control.MousePosition
            ContextMenuStrip1.Show(p)

        End If
    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 追加ToolStripMenuItem.Click
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Copies the current row in two forms. The code's temp file is copied to a Top_Copy_ file, and
    ''' the grids are written to "Top_Copy_element_r.tmp" in the working directory, which the paste
    ''' handler reads.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles コピーToolStripMenuItem.Click
        Dim Fname As String
        Dim Fctl As Boolean
        Dim i As Short
        Dim j As Short

        Dim work_ As String

        Fctl = False
        ' Copying is refused unless DataGridView2 has a non-blank first column or DataGridView101
        ' has any non-blank cell.
        For i = 0 To DataGridView2.RowCount - 1
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 Then
                Fctl = True
            End If
        Next

        For i = 0 To DataGridView101.RowCount - 1
            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                    Fctl = True
                    Exit For
                End If
            Next
        Next

        If Fctl = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)

        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then
            Exit Sub
        End If



        Fname = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        work_ = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        If Len(Dir(Fname)) <= 0 Then
        Else
            If FileLen(Fname) > 0 Then
                FileCopy(Fname, work_)
            End If
        End If

        Dim Fname_R As String
        Dim Ele_h As String
        Dim Ele_d As String

        Fname_R = "Top_Copy_element_r.tmp"
        ' Every record starts with the code and the Ele_k separator. The kind name comes next,
        ' then each cell value preceded by Ele_k. For a code "A1" the header record reads A1,
        ' 区分番号, then columns 0 to Grid1_Col_n, each joined by Ele_k.
        Ele_h = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Ele_d = ""

        FileOpen(11, Fname_R, OpenMode.Output)

        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Exit Sub
        End If

        Ele_d = Ele_h & "区分番号"

        For j = 0 To Grid1_Col_n
            Ele_d = Ele_d & Ele_k & DataGridView1.Item(j, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, Ele_d)


ｼﾉﾑ_Daihen:
        ''======    固定変数 =======

        Fctl = False
        For i = 0 To DataGridView2.RowCount - 1
            Ele_d = Ele_h & "固定変数"
            ' Only rows with a first-column value are written. Rows with other cells filled but a
            ' blank first column are dropped.
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 Then
                For j = 0 To DaihenGrid_Col_n
                    Ele_d = Ele_d & Ele_k & DataGridView2.Item(j, i).Value
                Next
                Fctl = True
                PrintLine(11, Ele_d)
            End If
        Next i

        If Len(Trim(Futai.Text)) > 0 Then
            Ele_d = Ele_h & "附帯" & Ele_k & Trim(Futai.Text)
            PrintLine(11, Ele_d)

        End If

ｼﾉﾑ_End:

        ' Fctl is reset for each row, so a DataGridView101 row is written only if at least one of
        ' its cells holds text.
        For i = 0 To DataGridView101.RowCount - 1
            Ele_d = Ele_h & "拾い"
            Fctl = False

            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                    Fctl = True
                    Exit For
                End If
            Next

            If Fctl = True Then
                For j = 0 To Grid101_Col_n
                    Ele_d = Ele_d & Ele_k & DataGridView101.Item(j, i).Value
                Next
                PrintLine(11, Ele_d)

            End If
        Next

ｼﾉﾑ_Exit:
        FileClose(11)

    End Sub

    ''' <summary>
    ''' Pastes the copied record set over the current row. Its code is kept, while its columns 1 to
    ''' 6 and all detail data are replaced.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 貼付けToolStripMenuItem.Click

        Dim Fname As String
        Dim Flg As Object

        Dim temp() As Object

        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then

            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Fname = "Top_Copy_element_r.tmp"

        If Len(Dir(Fname)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If FileLen(Fname) <= 0 Then
                smsg = "コピー元がサイズｾﾞﾛです。処理中止"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        FileOpen(201, Fname, OpenMode.Input)


        Dim Ele_maxcol As Short = 20
        ReDim temp(Ele_maxcol)

        Dim s As String
        Dim c0 As String
        Dim c1 As String
        Dim c1_n As Short

        Dim lin_no As Integer
        Dim lin_no101 As Integer
        Dim data_cou As Integer

        s = ""
        c0 = ""
        c1 = ""
        c1_n = 0
        lin_no = 0
        lin_no101 = 0
        data_cou = 0

        ' A first pass counts recognised record kinds, so a file holding only unknown lines is
        ' rejected before anything is cleared.
        Do Until EOF(201)
            s = LineInput(201)
            ReDim temp(Ele_maxcol)
            Call Line_Analysis_IO(s, temp, Ele_maxcol)
            c0 = temp(1)

            Select Case c0
                Case "区分番号"
                    data_cou = data_cou + 1
                Case "固定変数"
                    data_cou = data_cou + 1
                Case "附帯"
                    data_cou = data_cou + 1
                Case "拾い"
                    data_cou = data_cou + 1
            End Select
        Loop

        If data_cou <= 0 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' Seek to byte position 1 rewinds the file for the next read.
        Seek(201, 1)

        s = LineInput(201)
        ReDim temp(Ele_maxcol)
        Call Line_Analysis_IO(s, temp, Ele_maxcol)
        c0 = temp(1)

        ' The first line is taken as the 区分番号 record, so temp(4), which is main-grid column 2,
        ' names the source in the question.
        smsg = "< " & temp(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Anything other than Yes, including Cancel, stops the paste before the current data is
        ' cleared.
        If ans <> vbYes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        'elementデータから
        Flg = 0
        Call Clr_Text(Flg)

        Seek(201, 1)
        '-----------------------------------

        Do Until EOF(201)

            s = LineInput(201)
            ReDim temp(Ele_maxcol)
            Call Line_Analysis_IO(s, temp, Ele_maxcol)
            c0 = temp(1)
            c1 = temp(2)

            Select Case c0

                Case "区分番号"
                    ' Column 0 is not assigned, so the destination row keeps its own code. temp(3)
                    ' to temp(8) map to columns 1 to 6.
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = temp(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = temp(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = temp(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = temp(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = temp(7)
                    DataGridView1.Item(6, DataGrid1_Cell_Y).Value = temp(8)
                Case "固定変数"
                    DataGridView2.Rows.Add()
ｼﾉﾑ_Loop1:
                    For c1_n = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(c1_n, lin_no).Value = temp(c1_n + 2)
                    Next
ｼﾉﾑ_Loop2:
                    lin_no = lin_no + 1
                Case "附帯"
                    Futai.Text = temp(2)
                Case "拾い"
                    DataGridView101.Rows.Add()
ｼﾉﾑ_Loop3:
                    For c1_n = 0 To Grid101_Col_n
                        DataGridView101.Item(c1_n, lin_no101).Value = temp(c1_n + 2)
                    Next
ｼﾉﾑ_Loop4:
                    lin_no101 = lin_no101 + 1
            End Select
        Loop
        FileClose(201)

        If Module_Sharing_Element_Add.koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
        End If

        Call Calc_Keisan()
    End Sub

    ''' <summary>
    ''' Removes the current main-grid row after confirmation. A new row, or having no current row,
    ''' only shows a message. Totals are recalculated even when the user declines.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim cno As String
        Dim bno As String
        Dim ss As String

        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            cno = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
            bno = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

            ss = cno & "  " & bno

            smsg = "< " & ss & " >を切取ります。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ans = vbYes Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
            End If
            Call Calc_Keisan()
        End If
    End Sub

    ''' <summary>
    ''' Toggles a "×" prefix in column 2 of every selected row. For example, "ABC" becomes "×ABC"
    ''' and the row turns gray. "×ABC" goes back to "ABC" with colours restored, and a lone "×"
    ''' becomes empty.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OnoffToolStripMenuItem.Click
        For Each r As DataGridViewRow In DataGridView1.SelectedRows
            ' Each selected row becomes the current cell in turn, before Put_data is called for
            ' it.
            DataGridView1.CurrentCell = DataGridView1(0, r.Index)

            If Len(Trim(DataGridView1.Item(2, r.Index).Value)) > 0 Then


                If Mid(DataGridView1.Item(2, r.Index).Value, 1, 1) = "×" Then

                    If Len(Trim(DataGridView1.Item(2, r.Index).Value)) > 1 Then
                        DataGridView1.Item(2, r.Index).Value = Mid(DataGridView1.Item(2, r.Index).Value, 2)
                    Else
                        DataGridView1.Item(2, r.Index).Value = ""
                    End If
                    For j As Integer = 0 To Grid1_Col_n
                        If j = 0 Then
                            ' Restores the normal colour scheme: column 0 light green, column 5
                            ' light cyan, and all other columns white.
                            DataGridView1.Item(j, r.Index).Style.BackColor = Color.LightGreen
                        ElseIf j = 5 Then
                            DataGridView1.Item(j, r.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1.Item(j, r.Index).Style.BackColor = Color.White
                        End If
                    Next j
                Else
                    DataGridView1.Item(2, r.Index).Value = "×" & DataGridView1.Item(2, r.Index).Value
                    For j As Integer = 0 To Grid1_Col_n
                        DataGridView1.Item(j, r.Index).Style.BackColor = Color.LightGray
                    Next j
                End If
                Call Put_data()
            Else
                ' A blank column 2 only receives "×". Its colours are not changed to gray.
                If Len(Trim(DataGridView1.Item(2, r.Index).Value)) = 0 Then
                    DataGridView1.Item(2, r.Index).Value = "×"
                    Call Put_data()
                End If
            End If
        Next

    End Sub

    Private Sub データリンクToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles データリンクToolStripMenuItem2.Click
        Form_Manual_Link.Show()
    End Sub

End Class
