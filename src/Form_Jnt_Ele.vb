' Edits the data folder's three steel joint lists, 継手, 仕口 and ｴﾚｸｼｮﾝﾋﾟｰｽ, with one grid on each
' tab. Loading builds each grid's columns from Grid_Head and then fills the grid from its file.
' Closing writes every grid back over its file, so edits are saved only on close, and always then.
' Menu_Rock_On at load and Menu_Rock_Off at close bracket the form's use. A right click opens a
' row menu that adds, copies, pastes and deletes rows in the selected tab's grid, through one
' buffer that all the tabs share.
Option Strict Off
Option Explicit On

Public Class Form_Jnt_Ele

    Private Taitol As String = "鉄骨 接合部リスト"

    ''' <summary>
    ''' One list per tab: 継手 (Ste_Jnt_Lst.dat), 仕口 (Ste_Pin_Lst.dat) and ｴﾚｸｼｮﾝﾋﾟｰｽ
    ''' (Ste_Elp_Lst.dat). Field 0 of each line is the tab name, fields 1 on are the grid columns
    ''' in order: the readers (Col/Gir/Flo lists, S個別, 演算出力, Module_Calc_S_Gir) take field 1
    ''' as the code and field 2 as the base section.
    ''' </summary>
    Dim Data_path(2) As String
    ''' <summary>
    ''' Grid(i), Data_path(i) and Grid_Head(i) all belong to the same list, and i is also the tab
    ''' index, because the row menu picks its grid by TabControl1.SelectedIndex, so the tab pages
    ''' must keep this order.
    ''' </summary>
    Dim Grid(2) As DataGridView
    ''' <summary>
    ''' One comma-separated header per list, in file field order from field 1; the number of names
    ''' (23, 21 and 17) sets each grid's column count, and so how many fields are read and written
    ''' per line.
    ''' </summary>
    Dim Grid_Head() As String = {
        "継手符号,母材,母材材種,F.ﾎﾞﾙﾄ種類,F.ﾎﾞﾙﾄ材種,F.ﾎﾞﾙﾄ径,F.ﾎﾞﾙﾄ本数,F.2SPL厚,F.2SPL長さ,F.2SPL幅,F.2SPL材種,F.4SPL厚,F.4SPL長さ,F.4SPL幅,F.4SPL材種,W.ﾎﾞﾙﾄ種類,W.ﾎﾞﾙﾄ材種,W.ﾎﾞﾙﾄ径,W.ﾎﾞﾙﾄ本数,W.2SPL厚,W.2SPL長さ,W.2SPL幅,W.2SPL材種",
        "仕口符号,母材,母材材種,形状,ｸﾘｱ,G.PL厚,G.PL材種,ﾎﾞﾙﾄ種類,ﾎﾞﾙﾄ材種,ﾎﾞﾙﾄ径,ﾎﾞﾙﾄ本数,列数,列e,列@,段数,段e,段@,ｽﾁﾌﾅ厚,ｽﾁﾌﾅ材種,G.PL幅,G.PL高さ",
        "符号,母材,母材材種,GPL厚,GPL材種,GPL幅,GPL長さ,SPL枚数,SPL厚,SPL材種,SPL幅,SPL長さ,ﾎﾞﾙﾄ種類,ﾎﾞﾙﾄ材種,ﾎﾞﾙﾄ径,ﾎﾞﾙﾄ本数,面数"}

    ''' <summary>
    ''' Row buffer shared by all three tabs: Select_n is the row count and Select_y holds (column,
    ''' row) values; 行コピー and 行削除 fill it and 行貼付け reads it.
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    Dim DataGrid1_Select_y(,) As String

    Private Sub Form_Jnt_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        Call Menu_Rock_On()

        Data_path(0) = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
        Data_path(1) = Data_Dir & "\" & "Ste_Pin_Lst.dat"
        Data_path(2) = Data_Dir & "\" & "Ste_Elp_Lst.dat"
        Grid(0) = DataGridView1
        Grid(1) = DataGridView2
        Grid(2) = DataGridView3

        Dim i1, i2 As Int16
        For i1 = 0 To 2
            For Each Head As String In Split(Grid_Head(i1), ",")
                ' Columns.Add returns the new column's index; naming each column by the current
                ' count gives Column0, Column1 and so on within each grid.
                i2 = Grid(i1).Columns.Add("Column" & Grid(i1).ColumnCount, Head)
                ' ヘッダーがクリックされても並び替えしない
                Grid(i1).Columns(i2).SortMode = DataGridViewColumnSortMode.NotSortable
                Grid(i1).Columns(i2).Width = 70
            Next
            ' The code column is the one the readers search on.
            Grid(i1).Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
            Call Start_DataGridview(i1)
        Next

    End Sub

    Private Sub Start_DataGridview(ByVal i1 As Int16)

        Dim i2 As Int16
        If Len(Dir(Data_path(i1))) > 0 Then
            If FileLen(Data_path(i1)) > 0 Then

                ' Fields 0 to 30 are parsed, and column i2 takes field i2+1, so a grid can hold at
                ' most 30 columns; field 0, the tab name, is not shown.
                Dim Wk_sd2 As Int16 = 30
                Dim input_data(Wk_sd2) As Object
                Dim Wk_Str As String = ""
                ' Index of the next row to add, counted apart from the lines read, because skipped
                ' lines add no row.
                Dim iw1 As Int32 = 0

                FileOpen(1, Data_path(i1), OpenMode.Input)
                Do Until EOF(1)
                    Wk_Str = LineInput(1)
                    ReDim input_data(Wk_sd2)
                    Call Line_Analysis_IO(Wk_Str, input_data, Wk_sd2)
                    ' As in the readers, a line without a code in field 1 is skipped.
                    If Len(Trim(input_data(1))) > 0 Then
                        Grid(i1).Rows.Add()
                        For i2 = 0 To Grid(i1).ColumnCount - 1
                            Grid(i1).Item(i2, iw1).Value = input_data(i2 + 1)
                        Next
                        iw1 = iw1 + 1
                    End If
                Loop
                FileClose(1)

            End If
        End If

    End Sub

    Private Sub Form_Jnt_Ele_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dim i1, i2, i3 As Int16
        Dim Wk_Line As String = ""

        For i1 = 0 To 2
            ' Output mode rewrites the whole file. A list with no rows leaves an empty file, which
            ' the menu tick and the readers treat as no list.
            FileOpen(101, Data_path(i1), OpenMode.Output)
            For i2 = 0 To Grid(i1).RowCount - 1
                ' Rows with a blank code are not written, including the new-row placeholder.
                If Len(Trim(Grid(i1).Item(0, i2).Value)) > 0 Then
                    ' Field 0 is written as the caption of the tab page that holds the grid, so
                    ' changing a tab's text changes the name saved in each of its lines.
                    Wk_Line = Grid(i1).Parent.Text
                    For i3 = 0 To Grid(i1).ColumnCount - 1
                        ' Fields are joined by Ele_k and each cell is trimmed; an empty cell
                        ' writes an empty field, so later columns keep their positions.
                        Wk_Line = Wk_Line & Ele_k & Trim(Grid(i1).Item(i3, i2).Value)
                    Next
                    PrintLine(101, Wk_Line)
                End If
            Next
            FileClose(101)
        Next

        Call Menu_Rock_Off()

    End Sub

    Private Sub DataGridView_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp, DataGridView2.MouseUp, DataGridView3.MouseUp

        '右クリックされてなければ処理しない
        If eventArgs.Button <> MouseButtons.Right Then Exit Sub

        Dim point As Point = MousePosition

        ' eventSender is bound late to the grid that raised the event; one selected cell anywhere
        ' enables all four items.
        Dim Sel As Boolean = (eventSender.GetCellCount(DataGridViewElementStates.Selected) > 0)
        Me.行追加ToolStripMenuItem.Enabled = Sel
        Me.行コピーToolStripMenuItem.Enabled = Sel
        Me.行貼付けToolStripMenuItem.Enabled = Sel
        Me.行削除ToolStripMenuItem.Enabled = Sel

        Me.ContextMenuStrip2.Show(point)

    End Sub

    Private Sub 行追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click

        Dim Grd As DataGridView = Grid(TabControl1.SelectedIndex)
        ' The empty row goes above the current row, which moves down by one; the menu items are
        ' enabled only while a cell is selected.
        Grd.Rows.Insert(Grd.CurrentCell.RowIndex)

    End Sub

    Private Sub 行コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click

        Dim Grd As DataGridView = Grid(TabControl1.SelectedIndex)
        ' Only rows selected as whole rows are counted, so with single cells selected the buffer
        ' stays empty and 行貼付け reports that no source rows are set.
        DataGrid1_Select_n = Grd.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' A second bound of Select_n leaves one spare slot; only rows 0 to Select_n-1 are filled.
        ReDim DataGrid1_Select_y(Grd.ColumnCount - 1, DataGrid1_Select_n)

        Dim i2, i1 As Int16
        i1 = 0
        For Each myRow As DataGridViewRow In Grd.SelectedRows
            For i2 = 0 To Grd.ColumnCount - 1
                DataGrid1_Select_y(i2, i1) = Grd.Item(i2, myRow.Index).Value
            Next i2
            i1 = i1 + 1
        Next myRow

    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click

        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim Grd As DataGridView = Grid(TabControl1.SelectedIndex)

        ' A buffer copied on another tab has that tab's columns, so it is not offered here.
        If DataGrid1_Select_n <= 0 OrElse UBound(DataGrid1_Select_y, 1) <> Grd.ColumnCount - 1 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then

            Dim i2, i1 As Int16
            Dim wk_r1 As Int32
            wk_r1 = Grd.CurrentCell.RowIndex

            ' Walking the buffer backwards while the insert point moves down reverses its order:
            ' entries A (0) and B (1) pasted at row 5 leave B at row 5, A at row 6 and the old row
            ' 5 at row 7.
            For i1 = DataGrid1_Select_n - 1 To 0 Step -1
                Grd.Rows.Insert(wk_r1)
                For i2 = 0 To Grd.ColumnCount - 1
                    Grd.Item(i2, wk_r1).Value = DataGrid1_Select_y(i2, i1)
                Next
                wk_r1 = wk_r1 + 1
            Next i1

        End If

    End Sub

    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click

        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim Grd As DataGridView = Grid(TabControl1.SelectedIndex)

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> vbYes Then Exit Sub

        ' Deleted rows are copied into the buffer first, so 行貼付け can insert them again, as after a
        ' cut.
        DataGrid1_Select_n = Grd.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid1_Select_y(Grd.ColumnCount - 1, DataGrid1_Select_n)

        Dim i2, i1 As Int16
        i1 = 0

        For Each myRow As DataGridViewRow In Grd.SelectedRows
            ' The new-row placeholder cannot be removed, so it is left as it is.
            If myRow.IsNewRow Then Continue For
            For i2 = 0 To Grd.ColumnCount - 1
                DataGrid1_Select_y(i2, i1) = Grd.Item(i2, myRow.Index).Value
            Next i2
            i1 = i1 + 1
            Grd.Rows.Remove(myRow)
        Next myRow

    End Sub

End Class
