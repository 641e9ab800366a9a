''' <summary>
''' Edits the steel grade master, a pipe-delimited text file, in DataGridView1 with 28 columns: a
''' grade name plus nine values for each of three thickness bands (t≦40, t≦75, t≦100). The nine
''' values are the F value and the long- and short-term compression, tension, bending and shear
''' values. Loading reads each line into a row and then sets the headers, widths, alignment and band
''' colours. Closing asks whether to save and, on Yes, rewrites the whole file from the grid in the
''' same format. Two buttons insert a blank row or delete the current row after confirmation.
''' Menu_Rock_On at load is paired with Menu_Rock_Off at close.
''' </summary>
Public Class Form_Mas_Ste_Zai
    ''' <summary>
    ''' This is the window title prefix and the caption for load messages. The close and delete
    ''' handlers declare their own local caption instead.
    ''' </summary>
    Dim Taitol As String = "鉄骨材種"
    Dim mas_path As String
    Dim mas_Count As Integer

    '初期処理
    Private Sub Form_Mas_Ste_Zai_Load(ByVal eventSender As System.Object, _
                                      ByVal eventArgs As System.EventArgs) _
                                      Handles MyBase.Load

        Me.Visible = True : Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = ImeMode.Off

        ' Menu_Rock_Off undoes it on every close, whatever the answer.
        Call Menu_Rock_On()

        'マスター読込(,)区切り
        '   GRID生成
        mas_path = Master_Dir & "\mas_Ste_Zai.dat"
        ' 27 is the last column index, so the grid has 28 columns. Both the load loops and the
        ' save loop run from 0 to mas_Count.
        mas_Count = 27

        DataGridView1.ColumnCount = mas_Count + 1

        ' Dir returns an empty string when no file matches. A missing master therefore stops
        ' loading and leaves a grid with columns but no rows.
        If Len(Dir(mas_path, FileAttribute.Normal)) <= 0 Then
            Dim mg As String = "< ﾏｽﾀｰ >が見当たりません。処理中止します。"
            Dim ans As MsgBoxResult = MessageBox.Show(mg, Taitol, _
                                      MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        Else

            ' A zero-length file is rejected the same way, before any reading.
            If FileLen(mas_path) <= 0 Then
                Dim mg As String = "< ﾏｽﾀｰ >のサイズが(0)です。処理中止します。"
                Dim ans As MsgBoxResult = MessageBox.Show(mg, Taitol, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub

            Else

                Dim ln As String = ""
                ' The file is read with the system default encoding, the same encoding the close
                ' handler writes with.
                Dim sr As New IO.StreamReader(mas_path, _
                                              System.Text.Encoding.Default)
                DataGridView1.Rows.Clear()

                Do Until sr.EndOfStream

                    ln = sr.ReadLine
                    ' The writer appends "|" after every field, including the last one; it is
                    ' trimmed so the split gives no more values than the grid has columns.
                    DataGridView1.Rows.Add(ln.TrimEnd("|"c).Split("|"))

                Loop

                sr.Close()

                Dim lp As Integer
                'センタリング
                For lp = 0 To mas_Count
                    DataGridView1.Columns(lp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next

                '1列目左詰　その他全部右詰
                DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft

                For lp = 1 To mas_Count
                    DataGridView1.Columns(lp).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                Next

                '１列目固定
                DataGridView1.Columns(0).Frozen = True
                '各フィールドサイズ
                DataGridView1.Columns(0).Width = 150
                DataGridView1.Columns(0).HeaderText = "鋼種名"

                ' Columns 1–9, 10–18 and 19–27 repeat the same nine values for each band. The file
                ' stores values only by position, so each line must keep this column order.
                DataGridView1.Columns(1).Width = 30
                DataGridView1.Columns(1).HeaderText = "t≦40 F値"
                DataGridView1.Columns(2).Width = 30
                DataGridView1.Columns(2).HeaderText = "t≦40 長期 圧縮"
                DataGridView1.Columns(3).Width = 40
                DataGridView1.Columns(3).HeaderText = "t≦40 長期 引張"
                DataGridView1.Columns(4).Width = 40
                DataGridView1.Columns(4).HeaderText = "t≦40 長期 曲げ"
                DataGridView1.Columns(5).Width = 40
                DataGridView1.Columns(5).HeaderText = "t≦40 長期 せん断"
                DataGridView1.Columns(6).Width = 40
                DataGridView1.Columns(6).HeaderText = "t≦40 短期 圧縮"
                DataGridView1.Columns(7).Width = 40
                DataGridView1.Columns(7).HeaderText = "t≦40 短期 引張"
                DataGridView1.Columns(8).Width = 40
                DataGridView1.Columns(8).HeaderText = "t≦40 短期 曲げ"
                DataGridView1.Columns(9).Width = 40
                DataGridView1.Columns(9).HeaderText = "t≦40 短期 せん断"

                DataGridView1.Columns(10).Width = 30
                DataGridView1.Columns(10).HeaderText = "t≦75 F値"
                DataGridView1.Columns(11).Width = 30
                DataGridView1.Columns(11).HeaderText = "t≦75 長期 圧縮"
                DataGridView1.Columns(12).Width = 40
                DataGridView1.Columns(12).HeaderText = "t≦75 長期 引張"
                DataGridView1.Columns(13).Width = 40
                DataGridView1.Columns(13).HeaderText = "t≦75 長期 曲げ"
                DataGridView1.Columns(14).Width = 40
                DataGridView1.Columns(14).HeaderText = "t≦75 長期 せん断"
                DataGridView1.Columns(15).Width = 40
                DataGridView1.Columns(15).HeaderText = "t≦75 短期 圧縮"
                DataGridView1.Columns(16).Width = 40
                DataGridView1.Columns(16).HeaderText = "t≦75 短期 引張"
                DataGridView1.Columns(17).Width = 40
                DataGridView1.Columns(17).HeaderText = "t≦75 短期 曲げ"
                DataGridView1.Columns(18).Width = 40
                DataGridView1.Columns(18).HeaderText = "t≦75 短期 せん断"

                DataGridView1.Columns(19).Width = 30
                DataGridView1.Columns(19).HeaderText = "t≦100 F値"
                DataGridView1.Columns(20).Width = 30
                DataGridView1.Columns(20).HeaderText = "t≦100 長期 圧縮"
                DataGridView1.Columns(21).Width = 40
                DataGridView1.Columns(21).HeaderText = "t≦100 長期 引張"
                DataGridView1.Columns(22).Width = 40
                DataGridView1.Columns(22).HeaderText = "t≦100 長期 曲げ"
                DataGridView1.Columns(23).Width = 40
                DataGridView1.Columns(23).HeaderText = "t≦100 長期 せん断"
                DataGridView1.Columns(24).Width = 40
                DataGridView1.Columns(24).HeaderText = "t≦100 短期 圧縮"
                DataGridView1.Columns(25).Width = 40
                DataGridView1.Columns(25).HeaderText = "t≦100 短期 引張"
                DataGridView1.Columns(26).Width = 40
                DataGridView1.Columns(26).HeaderText = "t≦100 短期 曲げ"
                DataGridView1.Columns(27).Width = 40
                DataGridView1.Columns(27).HeaderText = "t≦100 短期 せん断"

                ' The colours mark the bands: the name is aqua, the first band yellow and the
                ' second yellow-green. The third band keeps the default colour.
                DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.Aqua
                For lp = 1 To 9
                    DataGridView1.Columns(lp).DefaultCellStyle.BackColor = Color.Yellow
                Next

                For lp = 10 To 18
                    DataGridView1.Columns(lp).DefaultCellStyle.BackColor = Color.YellowGreen
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Both parameters are untyped and ByRef, and they are passed on as MsgBox's prompt and title
    ''' with the default buttons.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, , taitl)
    End Sub

    '終了処理
    Private Sub Form_Mas_H_Jnt_FormClosed(ByVal eventSender As System.Object, _
                           ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) _
                           Handles Me.FormClosed

        ' This local caption shadows the Taitol field within this handler.
        Dim Taitol As String = "鋼種ﾏｽﾀｰ"
        Dim mg As String = "< 鋼種ﾏｽﾀｰ >を更新して終了します。よろしいですか？"
        Dim ans As MsgBoxResult = MessageBox.Show(mg, Taitol, _
                                  MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Only Yes saves. No and Cancel show the same notice, and the form closes either way,
        ' because FormClosed runs after the close has already happened.
        If ans = MsgBoxResult.Yes Then


            Dim lined As String
            ' False overwrites rather than appends, so the file ends up holding exactly the saved
            ' grid rows.
            Dim sw As New IO.StreamWriter(mas_path, False, System.Text.Encoding.Default)
            Dim lp1, lp2 As Integer

            ' The loop stops at RowCount − 2 to leave out the last row, which is the grid's blank
            ' new-entry row.
            For lp1 = 0 To DataGridView1.RowCount - 2
                lined = ""
                For lp2 = 0 To mas_Count
                    ' Each field, empty ones included, is followed by a pipe, which the load
                    ' handler trims before splitting. An empty cell's Nothing value concatenates
                    ' as an empty string, so the column count per line stays fixed.
                    lined += DataGridView1(lp2, lp1).Value & "|"
                Next
                sw.WriteLine(lined)
            Next
            sw.Close()
        ElseIf ans = MsgBoxResult.No Then
            mg = "< 鋼種ﾏｽﾀｰ >を更新しないで終了します。"
            ans = MessageBox.Show(mg, Taitol, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)


        Else
            mg = "< 鋼種ﾏｽﾀｰ >を更新しないで終了します。"
            ans = MessageBox.Show(mg, Taitol, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Call Menu_Rock_Off()


    End Sub

    'データグリッド行追加／削除

    Private Sub Button_x_Gyou_Add_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles Button_x_Gyou_Add.Click

        ' Rows.Insert adds a blank row at the current row's index and pushes the current row down.
        ' The change reaches the file only if Yes is chosen on close.
        Dim sr As Integer = DataGridView1.CurrentCell.RowIndex
        DataGridView1.Rows.Insert(sr)

    End Sub

    Private Sub Button_x_Gyou_Del_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles Button_x_Gyou_Del.Click


        Dim Taitol As String = "鋼種ﾏｽﾀｰ"
        Dim sr As Integer = DataGridView1.CurrentCell.RowIndex
        ' The blank new-entry row cannot be removed, so it is skipped before the confirmation is
        ' shown.
        If DataGridView1.Rows(sr).IsNewRow Then Exit Sub
        ' The confirmation names the grade held in the first column of the row.
        Dim mg As String = "< " & DataGridView1(0, sr).Value & " >を削除します。よろしいですか？"
        Dim ans As MsgBoxResult = MessageBox.Show(mg, Taitol, _
                                  MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Only Yes removes the row, and No and Cancel both leave it. A removal reaches the master
        ' file only when the grid is saved on close.
        If ans = MsgBoxResult.Yes Then

            DataGridView1.Rows.Remove(DataGridView1.Rows(sr))

        ElseIf ans = MsgBoxResult.No Then

            Exit Sub

        End If


    End Sub
End Class
