''' <summary>
''' A form for editing a grid of earthwork master rows, kept as a delimited text file in the data
''' directory. The file is loaded into the grid when the form opens and written back when it closes.
''' On load, it reads the work-type master and keeps only the names whose category contains "RC",
''' then loads the unit master and the file. Entering a cell records its position and refills a side
''' list with choices for that column; clicking a choice writes it into the recorded cell. Row
''' insert, copy, paste and delete share one two-dimensional buffer, and two buttons copy the data
''' file to or from a same-named file in the master directory.
''' </summary>
Public Class Form_Mas_Dokouji

#Region "フォームのLoadとリサイズ"
    Private Taitol As String = "土工"
    ''' <summary>
    ''' Shared by the message-box handlers; the master buttons declare locals of the same names
    ''' instead.
    ''' </summary>
    Dim ans As MsgBoxResult             '戻り値 = 0
    Dim smsg As String = ""             'ﾒｯｾｰｼﾞ
    Dim kek As Double                   '計算値
    Dim smst As String                  '操作ログ
    Dim Data_path As String             'データのPath

    Dim wk_ksy_n As Integer             '工種数
    Dim wk_ksy_nam() As String          '工種名

    Private Sub Form_Mas_Dokouji_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = ImeMode.Off
        Menu_Rock_On()
        ' Get_Data, Put_Data and both master buttons all read or write this one path.
        Data_path = Data_Dir & "\" & "mas_Dokouji.dat"

        'CSｸﾞﾘｯﾄﾞ見出しフォーマット設定
        Call Set_DataGrid_Format()


        '土木工事_工種ﾏｽﾀｰの取込み
        Dim xMsg As String = ""
        ' A non-blank xMsg means the work-type master could not be used, so the form stops before
        ' the list, unit master and grid data are loaded.
        Get_Koj_Syu_master(xMsg)
        If Len(Trim(xMsg)) > 0 Then
            smsg = xMsg & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' There are two passes: this one counts matching entries so the array can be sized, and
        ' the second fills it.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)
        ' mas_Koj_syu_n is treated as the last index, not a count.
        For i As Short = 0 To mas_Koj_syu_n
            ' A binary compare is case-sensitive, so only an upper-case "RC" anywhere in the
            ' category counts.
            If InStr(1, mas_Koj_syu_kbn(i), "RC", CompareMethod.Binary) <> 0 Then
                wk_ksy_n = wk_ksy_n + 1
            End If
        Next

        ' The upper bound is the count, so there is one spare slot. For example, 3 matches give
        ' indexes 0..3 with index 3 left empty, which Set_List_master skips as blank.
        ReDim wk_ksy_nam(wk_ksy_n)
        Dim wk_n As Short = 0
        For i As Short = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "RC", CompareMethod.Binary) <> 0 Then
                wk_ksy_nam(wk_n) = mas_Koj_syu_nam(i)
                wk_n = wk_n + 1
            End If
        Next

        'マスター配列に取込み
        Call Get_Tani_master()


        'データの取込み
        Call Get_Data()

    End Sub

    Private Sub Form_Mas_Dokouji_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Put_Data()
        Menu_Rock_Off()

    End Sub
#End Region

#Region "テキストデータの読込み"
    Private Sub Get_Data()
        'ﾃｷｽﾄﾃﾞｰﾀの取り込みと配列の初期処理
        If Len(Dir(Data_path,)) > 0 Then
            ' A missing or empty file returns before Rows.Clear, so whatever rows the grid already
            ' holds stay.
            If FileLen(Data_path) <= 0 Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' File number 1 is used here and 101 in Put_Data.
        FileOpen(1, Data_path, OpenMode.Input)

        ' This holds 16 fields (0..15), but only fields 0..Grid301_Col_n (12 columns) reach the
        ' grid.
        Dim xMax_n As Short = 15
        Dim xwork(xMax_n) As Object
        Dim xLine As String = ""               '行ｲﾒｰｼﾞ
        Dim row_i As Integer = 0

        DataGridView301.Rows.Clear()

        Do While Not EOF(1)
            xLine = LineInput(1)
            ' Re-dimensioning clears the previous line's fields, so a short line cannot inherit
            ' old values.
            ReDim xwork(xMax_n)
            Call Line_Analysis_IO(xLine, xwork, xMax_n)
            ' Lines whose first field is blank are skipped, and row_i only advances on added rows,
            ' so grid rows stay contiguous.
            If Len(Trim(xwork(0))) > 0 Then
                DataGridView301.Rows.Add()
                For i As Short = 0 To Grid301_Col_n
                    DataGridView301(i, row_i).Value = xwork(i)
                Next
                row_i = row_i + 1
            End If
        Loop
        FileClose(1)

    End Sub
#End Region

#Region "テキストデータの出力"
    Private Sub Put_Data()
        ' Output mode replaces the file, so afterwards it holds exactly the rows written below.
        FileOpen(101, Data_path, OpenMode.Output)
        Dim xLine As String = ""
        Dim row_i As Short, i As Short

        For row_i = 0 To DataGridView301.RowCount - 1
            ' A row with a blank first column, including the empty new row, is dropped. Each kept
            ' row becomes 12 trimmed values joined by Ele_k.
            If Len(Trim(DataGridView301(0, row_i).Value)) > 0 Then
                xLine = Trim(DataGridView301(0, row_i).Value)
                For i = 1 To Grid301_Col_n
                    xLine = xLine & Ele_k & Trim(DataGridView301(i, row_i).Value)
                Next
                PrintLine(101, xLine)
            End If
        Next
        FileClose(101)
    End Sub
#End Region

#Region "項目ヘッダーのﾀｲﾄﾙのﾌｫｰﾏｯﾄ設定"
    Private Sub Set_DataGrid_Format()
        'CSｸﾞﾘｯﾄﾞのヘッダーマウスクリックによるソート禁止
        'センタリング
        For i As Short = 0 To Grid301_Col_n
            ' With sorting disabled, grid order stays the same as file order and the row indexes
            ' used by copy and paste.
            DataGridView301.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        DataGridView301.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(7).DefaultCellStyle.BackColor = Color.LightGray
    End Sub
#End Region

#Region "DataGridView301"
    Private DataGrid301_Select_n As Integer         '選択行数
    Private DataGrid301_Select_y(,) As String       '選択データ
    ''' <summary>
    ''' This is the last column index, not a count: loops run 0 To 11, so the grid needs at least 12
    ''' columns.
    ''' </summary>
    Private Grid301_Col_n As Short = 11                 'ｸﾞﾘｯﾄﾞ列行数
    'セルの値が変更され、フォーカスが移った時に集計処理
    Private Sub DataGridView301_CellEndEdit(ByVal sender As System.Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' When Edit_On_New_Row returns True, this handler does nothing more.
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        '現在セルの位置
        If Me.DataGridView301.CurrentCellAddress.Y > 0 Then
            If Me.DataGridView301.CurrentCellAddress.X = 0 Then
                ' Typing "*" in column 0 overwrites the whole row with the row above. For example,
                ' "*" in row 4 sets cells 0..11 of row 4 to row 3's values.
                If Trim(DataGridView301(0, DataGrid301_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid301_Col_n
                        DataGridView301(i, Me.DataGridView301.CurrentCellAddress.Y).Value = DataGridView301(i, Me.DataGridView301.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If
    End Sub

    '番号列の追加
    Private Sub DataGridView301_CellPainting(ByVal sender As System.Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        'RowHeadersで描画されるとき
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '通常通りに描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'RowHeaderのセルの範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinking the rectangle by 2 pixels on each side keeps the number off the header
            ' borders.
            indexRect.Inflate(-2, -2)

            'インデックスを描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, indexRect, _
                                  e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Marking the event handled stops default painting from covering the 1-based row
            ' number just drawn.
            e.Handled = True
        End If
    End Sub
    '行追加
    Private Sub 行追加301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加301ToolStripMenuItem.Click
        ' Inserting at the current index puts a blank row above the current one.
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub
    '行コピー
    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        ' The buffer is shaped (column, row), filled in the order SelectedRows enumerates the
        ' rows.
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        Dim r As DataGridViewRow
        Dim i As Short, j As Short = 0
        For Each r In Me.DataGridView301.SelectedRows
            For i = 0 To Grid301_Col_n
                DataGrid301_Select_y(i, j) = DataGridView301(i, r.Index).Value
            Next
            j = j + 1
        Next
    End Sub
    '行貼付
    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        ' The count is shared with delete, so rows just deleted can be pasted back.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"   'ﾒｯｾｰｼﾞ
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' No and Cancel both leave the grid unchanged.
            If ans = MsgBoxResult.Yes Then
                Dim i As Short, j As Short
                Dim first_row_n As Integer = 0
                first_row_n = Me.DataGridView301.CurrentCell.RowIndex
                ' Buffer rows go in from last to first at a rising index. For example, buffer
                ' A,B,C pasted at row 5 gives C at 5, B at 6 and A at 7, all above the former
                ' current row.
                For j = DataGrid301_Select_n - 1 To 0 Step -1
                    DataGridView301.Rows.Insert(first_row_n)
                    For i = 0 To Grid301_Col_n
                        DataGridView301(i, first_row_n).Value = DataGrid301_Select_y(i, j)
                    Next
                    first_row_n = first_row_n + 1
                Next
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub
    '行削除
    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"   'ﾒｯｾｰｼﾞ
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            Dim r As DataGridViewRow
            Dim i As Integer
            Dim j As Integer = 0
            ' Any error in the removal loop is ignored, and execution resumes at the next
            ' statement.
            On Error Resume Next
            For Each r In Me.DataGridView301.SelectedRows
                ' The new-row placeholder is skipped, so it is neither buffered nor removed.
                If r.IsNewRow Then Continue For
                For i = 0 To Grid301_Col_n
                    DataGrid301_Select_y(i, j) = DataGridView301(i, r.Index).Value
                Next
                j = j + 1
                ' Each row is buffered before removal, so delete works as a cut that paste can
                ' restore.
                Me.DataGridView301.Rows.Remove(DataGridView301.Rows(r.Index))
            Next
            ' The count is reset to the rows actually buffered. For example, 3 selected including
            ' the new row gives 2.
            DataGrid301_Select_n = j
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    'ボタン表示
    Private DataGrid301_Cell_X As Integer               'ｸﾞﾘｯﾄﾞセル列位置
    ''' <summary>
    ''' CellEndEdit and List_mas_Click rely on this position, which is recorded on cell entry.
    ''' </summary>
    Private DataGrid301_Cell_Y As Integer               'ｸﾞﾘｯﾄﾞセル行位置
    Private Sub DataGridView301_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView301.MouseUp
        ' Integer division of MouseButtons by &H100000 gives 1 for Left and 2 for Right.
        Dim Pushed_mouse As Short = eventArgs.Button \ &H100000
        Dim Shift_on As Short = (Control.ModifierKeys) \ &H10000
        If Pushed_mouse = 2 Then
            Dim pos As Point = Control.MousePosition
            ' With nothing selected, the menu still opens, but all four items are disabled.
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
            ' MousePosition is in screen coordinates, which is what this Show overload expects.
            Me.ContextMenuStrip301.Show(pos)
        End If
    End Sub

    '日本語入力モードに設定する。（強制）
    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        ' The IME is switched off on every cell entry.
        DataGridView301.ImeMode = ImeMode.Off
        ' The cell is remembered so a later click in List_mas writes here even after focus has
        ' left the grid.
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        Call Set_List_master()
    End Sub

    'Entor Key押下
    Private Sub DataGridView301_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView301.KeyDown
        ' KeyData matches Insert only when no modifier key is held.
        If e.KeyData = Keys.Insert Then
            DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
        Else
            ' Enter is swallowed and replaced by Tab, so input moves to the next cell instead of
            ' down a row.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    'リストマスター項目
    Private Sub Set_List_master()
        Dim prec1 As Short = 0
        ' Turning sorting off keeps the choices in the order they are added.
        List_mas.Sorted = False
        List_mas.Items.Clear()          'リスト初期化

        ' Column 0 gets fixed categories, 1 the RC work types, 2 fixed earthwork terms, 6 the
        ' names in column 0 of mas_Tan_nam, and 11 one term. Columns 3 to 5 and any others leave
        ' the list empty.
        Select Case DataGridView301.CurrentCellAddress.X
            Case 0
                List_mas.Items.Add("材料")
                List_mas.Items.Add("材工")
                List_mas.Items.Add("手間")
                List_mas.Items.Add("その他")
            Case 1
                For prec1 = 0 To wk_ksy_n  '工種数
                    If Len(Trim(wk_ksy_nam(prec1))) > 0 Then
                        List_mas.Items.Add(wk_ksy_nam(prec1))
                    End If
                Next
                '工種の登録文字列取り出し
            Case 2
                List_mas.Items.Add("根切り")
                List_mas.Items.Add("すきとり")
                List_mas.Items.Add("切土")
                List_mas.Items.Add("床付け")
                List_mas.Items.Add("埋戻し")
                List_mas.Items.Add("盛土")
                List_mas.Items.Add("建設発生土")
                List_mas.Items.Add("GL下数量")
                List_mas.Items.Add("土留め")
            Case 6
                ' リスト選択
                For prec1 = 0 To mas_Tan_n
                    If Len(Trim(mas_Tan_nam(prec1, 0))) > 0 Then
                        List_mas.Items.Add(mas_Tan_nam(prec1, 0))
                    End If
                Next
            Case 11
                List_mas.Items.Add("掘削土量")
            Case 3
            Case 4
            Case 5
        End Select
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when the click lands on no item.
    ''' </summary>
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        '選択位置の項目
        If List_mas.SelectedIndex < 0 Then Exit Sub

        '選択位置の項目
        DataGridView301(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(List_mas.Items(List_mas.SelectedIndex))

    End Sub
#End Region

#Region "マスターデータ格納/読込み"
    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        '本ボタンを押したときは取りあえず名前を付けて保存と同じ扱いにする。
        Dim smsg As String
        ' These locals shadow the form fields of the same names.
        Dim ans As MsgBoxResult
        ' The master file has the same file name as the data file, but sits under Master_Dir.
        Dim mMaster_path As String = Master_Dir & "\" & "mas_Dokouji.dat"        '※
        ' A grid holding at most one row, such as only the placeholder, is treated as having no
        ' data.
        If DataGridView301.RowCount <= 1 Then
            smsg = "表示ﾃﾞｰﾀが 0件です。処理中止します。"   'ﾒｯｾｰｼﾞ
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "既存の<土工ﾏｽﾀｰ>を上書きします。よろしいですか？"   'ﾒｯｾｰｼﾞ
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Saving first makes the data file match the grid before FileCopy overwrites the
            ' master with it.
            Call Put_Data()          '※
            FileCopy(Data_path, mMaster_path)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click
        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim mMaster_path As String                              '※
        mMaster_path = Master_Dir & "\" & "mas_Dokouji.dat"        '※
        If Len(Dir(mMaster_path,)) <= 0 Then
            smsg = "<土工ﾏｽﾀｰ>が見当たりません。処理中止します。"   'ﾒｯｾｰｼﾞ
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<土工ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"   'ﾒｯｾｰｼﾞ
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The working file is overwritten before reloading. If the master is empty, Get_Data
            ' leaves the current grid rows in place.
            FileCopy(mMaster_path, Data_path)                '※
            Call Get_Data()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
#End Region

#Region "メッセージボックス"
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        ' OkOnly is 0, so the sum is still a plain OK box.
        MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.OkOnly, taitl)
    End Sub
#End Region
End Class
