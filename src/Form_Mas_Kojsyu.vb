''' <summary>
''' Maintains a four-column master list that is kept as a delimited text file in the data folder,
''' with a second copy in the master folder. Loading makes sure the local file exists, copying it
''' from the master folder if it is missing or empty, then formats the grid and fills it with one
''' row per line. The user edits in the grid, and closing the form always writes every row with a
''' non-blank first column back to the local file. Copy, paste and delete share the
''' DataGrid101_Select_y buffer and its count. Two buttons push the local file to the master folder
''' or pull the master-folder file over the local one.
''' </summary>
Public Class Form_Mas_Kojsyu

    Dim Taitol As String = "工事種目"
    Dim Data_path As String
    Dim Grid101_Col_n As Int16 = 3

    Dim DataGrid101_Select_n As Integer         'ｺﾋﾟｰ行数
    Dim DataGrid101_Select_y(,) As String       'ｺﾋﾟｰ保管
    Dim DataGrid101_Cell_X As Integer           'ｶﾚﾝﾄｾﾙＸ位置
    Dim DataGrid101_Cell_Y As Integer           'ｶﾚﾝﾄｾﾙＹ位置

    '********************************************************************************
    '　 [工事種目]フォーム　ロード
    '********************************************************************************
    Private Sub Form_Mas_Kojsyu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Visible = True

        ' Data_Dir and Data_Nam are shared values set elsewhere, so the caption shows which data
        ' set is being edited.
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        ' This is paired with Menu_Rock_Off in FormClosed, so the menus stay locked for as long as
        ' this form is open.
        Menu_Rock_On()                                              'ﾒﾆｭｰ使用禁止

        '工種ファイルを探す
        Data_path = Data_Dir & "\mas_Koj_Syu.dat"
        ' Ex becomes True only when the local file both exists and has a length above zero; an
        ' empty file is treated the same as a missing one.
        Dim Ex As Boolean = False                           '0:無し

        ' Dir returns the matching file name, or an empty string when there is none, so a length
        ' above zero means the file exists.
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path) > 0 Then
                Ex = True
            End If
        End If

        ' Each early Return below leaves the form open with the grid neither formatted nor loaded.
        If Ex = False Then
            Dim Dir_path As String = Master_Dir & "\mas_Koj_Syu.dat"
            '　　　見つからなかったら、マスター・フォルダーから複写を探す
            If Len(Dir(Dir_path, FileAttribute.Normal)) <= 0 Then
                Dim Mag As String = "工種ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                MessageBox.Show(Mag, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            Else
                If FileLen(Dir_path) <= 0 Then
                    Dim Mag As String = "工種ﾏｽﾀｰのｻｲｽﾞが 0以下です！"
                    MessageBox.Show(Mag, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                ' At this point the local file is missing or empty, so the master-folder copy
                ' becomes its starting content.
                FileCopy(Dir_path, Data_path)                       'ファイル複写
            End If
        End If

        ' Formatting runs before loading so the column styles are in place when rows are added;
        ' the name table loaded last is what CellEndEdit checks names against.
        Call Set_DataGrid_Format()
        Call Get_Master_Data()                      '工種マスター

        Call Get_Koj_Kbn_master()                   '工事区分マスター
    End Sub

    '********************************************************************************
    '　 ﾃﾞｰﾀｸﾞﾘｯﾄﾞ　書式 
    '********************************************************************************
    Private Sub Set_DataGrid_Format()

        Dim i As Int16

        ' The range is inclusive, so with Grid101_Col_n = 3 the loop covers columns 0 to 3, which
        ' is all four columns.
        For i = 0 To Grid101_Col_n
            Me.DataGridView101.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable             'ソート禁止
            Me.DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter            'ヘッダーの中央表示
        Next

        'セルの色
        Me.DataGridView101.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan          '工種名称
        ' Columns 1 and 2 get the system control colour so they look different from the name
        ' column.
        Me.DataGridView101.Columns(1).DefaultCellStyle.BackColor = SystemColors.Control          '専用区分
        Me.DataGridView101.Columns(2).DefaultCellStyle.BackColor = SystemColors.Control          'リンク区分

    End Sub

    '********************************************************************************
    '　「工種マスター」を読込んで表示する
    '********************************************************************************

    Private Sub Get_Master_Data()

        ' When the file is missing or empty, nothing happens and the grid keeps whatever rows it
        ' already had.
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then                      'データ有り
            If FileLen(Data_path) > 0 Then

                '工種マスター・ファイルを開く
                FileOpen(201, Data_path, OpenMode.Input)

                ' An array declared with upper bound 10 holds elements 0 to 10, which gives eleven
                ' slots, although only the first four reach the grid.
                Dim IOdat_n As Int16 = 10                                      '工種マスターの項目数

                Dim IOData(IOdat_n) As Object
                Dim Get_Line As String = ""
                Dim j As Int16
                Dim k As Integer = 0

                Me.DataGridView101.Rows.Clear()                            '全行削除

                Do Until EOF(201)

                    Get_Line = LineInput(201)
                    ' A fresh array for every line means fields left over from a longer previous
                    ' line can't carry into a shorter one.
                    IOData = New Object(IOdat_n) {}                    '領域の解放をする
                    Call Line_Analysis_IO(Get_Line, IOData, IOdat_n)         '1行データを解析して分解する

                    ' Lines with a blank first field are skipped, and k counts only the rows
                    ' actually added, so k is always the index of the row just appended.
                    If Len(Trim(IOData(0))) > 0 Then
                        Me.DataGridView101.Rows.Add()
                        For j = 0 To Grid101_Col_n
                            ' Fields after index 3 are not shown, and because Put_Master_Data
                            ' writes only the four grid columns, those fields are not kept when
                            ' the file is rewritten.
                            DataGridView101(j, k).Value = IOData(j)
                        Next
                        k += 1
                    End If

                Loop

                FileClose(201)
            End If


        End If


    End Sub

    '********************************************************************************
    '　「工種マスター」を更新する
    '********************************************************************************

    Private Sub Put_Master_Data()

        Dim i As Int16
        Dim Put_Dat As String = ""

        '　　　　工種マスター・ファイルを作る
        FileOpen(101, Data_path, OpenMode.Output)

        ' OpenMode.Output above recreates the file, so the grid replaces its whole content each
        ' time this runs.
        For i = 0 To Me.DataGridView101.RowCount - 1

            ' Trim of an empty cell gives an empty string, so rows whose first column is blank are
            ' dropped. For example, a row A, x, (empty), y is written as A, Ele_k, x, Ele_k,
            ' Ele_k, y.
            If Len(Trim(DataGridView101(0, i).Value)) > 0 Then

                Put_Dat = DataGridView101(0, i).Value()            '工種名称

                Dim j As Int16

                For j = 1 To Grid101_Col_n
                    Put_Dat = Put_Dat & Ele_k & DataGridView101(j, i).Value
                Next

                PrintLine(101, Put_Dat)

            End If

        Next

        FileClose(101)

    End Sub

    '********************************************************************************
    '　 [工事種目]フォーム　クロース
    '********************************************************************************
    Private Sub Form_Mas_Kojsyu_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saving happens on every close, whether or not the update button was used, so grid edits
        ' always reach the local file.
        Call Put_Master_Data()                                              '工種マスター

        Call Menu_Rock_Off()                                ' ﾒﾆｭｰの使用禁止解除
    End Sub

    ''' <summary>
    ''' Shows the message with only an OK button, using taitl as the caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        MsgBox(message, vbOKOnly, taitl)

    End Sub

    '********************************************************************************
    '　 グリッド101　セル-エンター
    '********************************************************************************
    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        Me.DataGridView101.ImeMode = Windows.Forms.ImeMode.Off
        ' The stored position is read by CellEndEdit to decide which column was edited and which
        ' row to check.
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = Me.DataGridView101.CurrentCellAddress.Y
    End Sub

    '********************************************************************************
    '　 グリッド101　データ入力
    '********************************************************************************
    Private Sub DataGridView101_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' When Edit_On_New_Row returns True, the rest of this handler is skipped; the helper is
        ' given this handler's own address.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub

        Dim w_kBN As String = Trim(DataGridView101(0, DataGrid101_Cell_Y).Value)
        ' Only an edit in column 0 is checked. The trimmed name is compared with every entry from
        ' 0 to mas_Koj_kbn_n inclusive, and each match shows a message but the value is kept.
        Select Case DataGrid101_Cell_X

            Case 0

                If Len(w_kBN) > 0 Then
                    For i As Int16 = 0 To mas_Koj_kbn_n
                        If w_kBN = Trim(mas_Koj_kbn_nam(i)) Then
                            ans = MessageBox.Show("工種名称エラー:<" + w_kBN + "> 工事区分名称と重複しています。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Next
                End If

        End Select

        ' Row 0 has no row above it, so the "*" shortcut only works from row 1 downward, and it
        ' replaces all four columns, the "*" included, with the values of the row above.
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            If DataGridView101.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView101(0, DataGrid101_Cell_Y).Value) = "*" Then          '工種名称「*」なら、前行を参照
                    Dim i As Int16
                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If

        End If

    End Sub

    '********************************************************************************
    '　 グリッド101　キー-入力時イベント
    '********************************************************************************

    Private Sub DataGridView101_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView101.KeyDown
        ' Insert adds an empty row above the current row, the same as the context-menu add item.
        If e.KeyData = Keys.Insert Then
            Me.DataGridView101.Rows.Insert(Me.DataGridView101.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Enter Then                      'キーがENTER
            ' Marking the key handled and sending Tab moves input to the next cell to the right
            ' instead of letting Enter move down a row.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    '********************************************************************************
    '　 グリッド101　マウス-クリック時イベント
    '********************************************************************************
    '
    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView101.MouseUp

        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2, while Left
        ' gives 1.
        Dim Button As Int16 = eventArgs.Button \ &H100000
        Dim Modifier As Int16 = Control.ModifierKeys \ &H10000
        'マウス右ボタンがクリックされたとき
        If Button = 2 Then

            Dim mp As Point = Control.MousePosition
            ' All four menu items follow the selection state together; paste is enabled even when
            ' the buffer is empty, and its handler checks for that case.
            If Me.DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                Me.行追加ToolStripMenuItem.Enabled = False
                Me.行コピーToolStripMenuItem.Enabled = False
                Me.行貼付けToolStripMenuItem.Enabled = False
                Me.行削除ToolStripMenuItem.Enabled = False
            Else
                Me.行追加ToolStripMenuItem.Enabled = True
                Me.行コピーToolStripMenuItem.Enabled = True
                Me.行貼付けToolStripMenuItem.Enabled = True
                Me.行削除ToolStripMenuItem.Enabled = True
            End If

            ' Control.MousePosition is in screen coordinates, so the menu opens where the pointer
            ' is.
            ContextMenuStrip1.Show(mp)

        End If

    End Sub

    '********************************************************************************
    '　 グリッド101　行　追加
    '********************************************************************************

    Private Sub 行追加ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加ToolStripMenuItem.Click
        Me.DataGridView101.Rows.Insert(Me.DataGridView101.CurrentCell.RowIndex)
    End Sub

    '********************************************************************************
    '　 グリッド101　行　コピー
    '********************************************************************************

    Private Sub 行コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピーToolStripMenuItem.Click

        Dim i, j As Int16
        ' The buffer is indexed (column, row). ReDim to DataGrid101_Select_n gives one more row
        ' slot than needed, and only slots 0 to n-1 are filled, in the order SelectedRows lists
        ' the rows.
        DataGrid101_Select_n = Me.DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)
        i = 0
        For Each cell As DataGridViewRow In Me.DataGridView101.SelectedRows
            For j = 0 To Grid101_Col_n
                ' CStr of an empty cell gives an empty string, so the buffer never holds Nothing
                ' for a copied cell.
                DataGrid101_Select_y(j, i) = CStr(Me.DataGridView101.Item(j, cell.Index).Value)
            Next
            i += 1
        Next

    End Sub

    '********************************************************************************
    '　 グリッド101　行　貼付け
    '********************************************************************************

    Private Sub 行貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付けToolStripMenuItem.Click

        Dim ans As MsgBoxResult

        ' The buffer count is set by copy or delete, so paste needs one of them to have run first.
        If DataGrid101_Select_n <= 0 Then
            Dim Mag As String = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(Mag, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim Mag2 As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(Mag2, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Cancel falls through both branches and does nothing, just like No.
        If ans = vbYes Then
            Dim i As Int16
            Dim j As Int16
            Dim k As Integer
            k = Me.DataGridView101.CurrentCell.RowIndex
            ' Entries are taken from last to first while k moves down. For example, with buffer A
            ' (0) and B (1) and the current row at 5, B is inserted at 5 and A at 6, both above
            ' the row that was current.
            For i = DataGrid101_Select_n - 1 To 0 Step -1
                Me.DataGridView101.Rows.Insert(k)
                For j = 0 To Grid101_Col_n
                    Me.DataGridView101.Item(j, k).Value = DataGrid101_Select_y(j, i)
                Next
                k += 1
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If


    End Sub

    '********************************************************************************
    '　 グリッド101　行　削除
    '********************************************************************************

    Private Sub 行削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行削除ToolStripMenuItem.Click

        Dim ans As MsgBoxResult
        Dim Mag2 As String = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(Mag2, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Dim i, j As Int16

        i = 0
        If ans = vbYes Then
            ' This runs only after Yes, so the copy buffer is reset to empty slots and the count
            ' set to the selected rows.
            DataGrid101_Select_n = Me.DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)
            ' Any failed removal only skips that row instead of stopping the loop; the error
            ' number is cleared before each removal so it can be checked afterwards.
            On Error Resume Next
            For Each cell As DataGridViewRow In Me.DataGridView101.SelectedRows


                For j = 0 To Grid101_Col_n
                    DataGrid101_Select_y(j, i) = CStr(Me.DataGridView101.Item(j, cell.Index).Value)
                Next
                Err.Clear()
                Me.DataGridView101.Rows.Remove(DataGridView101.Rows(cell.Index))
                ' i advances only on a successful removal, so buffer slots line up with the rows
                ' actually removed.
                If Err.Number = 0 Then i += 1

            Next
            ' The removed rows stay in the buffer with this count, so deleting works as a cut that
            ' a later paste can put back.
            DataGrid101_Select_n = i

        ElseIf ans = vbNo Then
            Exit Sub
        End If

    End Sub

    '********************************************************************************
    '　　工種マスターを更新　ボタン　＜工種マスター書込み＞　
    '********************************************************************************
    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click

        Dim ans As MsgBoxResult
        Dim To_Path As String               'マスターフォルダの工種マスター
        To_Path = Master_Dir & "\mas_Koj_Syu.dat"

        ' A row count of one or less is treated as no data, and nothing is written.
        If Me.DataGridView101.RowCount <= 1 Then
            Dim Mag2 As String = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(Mag2, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Mag As String = "既存の<工種ﾏｽﾀｰ>を上書きします。よろしいですか？"
        ans = MessageBox.Show(Mag, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = vbYes Then
            ' The grid is saved to the local file first, so the master-folder copy made next
            ' matches what is shown.
            Call Put_Master_Data()      '工種マスター
            FileCopy(Data_path, To_Path)
        ElseIf ans = vbNo Then
            Exit Sub
        End If

    End Sub

    '********************************************************************************
    '　　「工種マスター」を読込む　ボタン　＜工種マスター読込み＞　
    '********************************************************************************
    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click

        Dim ans As MsgBoxResult
        Dim Fr_Path As String               'マスターフォルダの工種マスター
        Fr_Path = Master_Dir & "\mas_Koj_Syu.dat"

        If Len(Dir(Fr_Path, FileAttribute.Normal)) <= 0 Then
            Dim Mag As String = "<工種ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(Mag, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Mag2 As String = "<工種ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        ans = MessageBox.Show(Mag2, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = vbYes Then
            ' The local file is overwritten before reloading; if the copied file is empty,
            ' Get_Master_Data leaves the grid as it was.
            FileCopy(Fr_Path, Data_path)
            Get_Master_Data()                                              '工種マスター
        ElseIf ans = vbNo Then
            Exit Sub
        End If

    End Sub
End Class
