' Copies the selected DataGridView1 row and its companion grids (DataGridView2 and
' DataGridView101–105) to the text file "Top_Copy_element.tmp", pastes that file back over the
' selected row, cuts a row, and toggles a "×" off-marker on selected rows. Copy writes one line
' per record: the copied row's column-0 value, then a record kind ("区分番号", "固定変数" or "部位" plus a
' grid digit), then cell values, all joined by Ele_k. Paste reads the same relative file name, so
' it finds data only after a copy made from the same current directory. It splits each line with
' Line_Analysis_IO and routes fields by kind. Paste and cut end with Calc_Keisan; toggle calls
' Put_data per changed row.
Option Explicit On

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''           コピー
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim i As Int16
        Dim j As Int16
        Dim Check_Data As Boolean = False
        Check_Data = False

        ' A nonblank column 0 in any DataGridView2 row is enough to count as copyable data.
        For i = 0 To DataGridView2.RowCount - 1
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 Then
                Check_Data = True
            End If
        Next

        ' The five part grids are scanned only when DataGridView2 has nothing. The first nonblank
        ' cell jumps straight to L_Exit.
        If Check_Data = False Then             ''  空白状況チェック

            '' 部位0
            For i = 0 To DataGridView101.RowCount - 1
                For j = 0 To HiroiGrid_Col_n
                    If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                        Check_Data = True
                        GoTo L_Exit        ''
                    End If

                Next
            Next

            '' 部位1
            For i = 0 To DataGridView102.RowCount - 1
                For j = 0 To HiroiGrid_Col_n
                    If Len(Trim(DataGridView102.Item(j, i).Value)) > 0 Then
                        Check_Data = True
                        GoTo L_Exit        ''
                    End If

                Next
            Next

            '' 部位2
            For i = 0 To DataGridView103.RowCount - 1
                For j = 0 To HiroiGrid_Col_n
                    If Len(Trim(DataGridView103.Item(j, i).Value)) > 0 Then
                        Check_Data = True
                        GoTo L_Exit        ''
                    End If

                Next
            Next

            '' 部位3
            For i = 0 To DataGridView104.RowCount - 1
                For j = 0 To HiroiGrid_Col_n
                    If Len(Trim(DataGridView104.Item(j, i).Value)) > 0 Then
                        Check_Data = True
                        GoTo L_Exit        ''
                    End If
                Next
            Next
            '' 部位4
            For i = 0 To DataGridView105.RowCount - 1
                For j = 0 To HiroiGrid_Col_n
                    If Len(Trim(DataGridView105.Item(j, i).Value)) > 0 Then
                        Check_Data = True
                        GoTo L_Exit        ''
                    End If
                Next
            Next
        End If
' Check_Data is False here only when all six grids are blank.
L_Exit:
        If Check_Data = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' The column-0 value of the current row is the key for the temp-file names and the first
        ' field of every written line.
        DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)

        ' A blank key ends the copy without a message.
        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then Exit Sub

        Dim Temp_Path_name As String

        ' Set_Ident_Code turns the key into the suffix shared by the working temp file and its
        ' Top_Copy_ duplicate.
        Temp_Path_name = Data_Dir & "\Temp\" & Temp_Path_name_Header & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        Dim Temp_Path_name_Top_Copy As String
        Temp_Path_name_Top_Copy = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        ' The temp file is duplicated only if it exists and is non-empty. Otherwise any earlier
        ' Top_Copy_ file for this key stays as it is.
        If Len(Dir(Temp_Path_name, FileAttribute.Normal)) > 0 Then    ''----- Tempファイル処理
            If FileLen(Temp_Path_name) > 0 Then
                FileCopy(Temp_Path_name, Temp_Path_name_Top_Copy)      ''   tempファイルをﾄｯﾌﾟコピーファイルへコピー
            End If
        End If

        ''                コピーファイルのオープン
        Dim FileName As String = "Top_Copy_element.tmp"

        ''     このデータを書き込む
        FileOpen(11, FileName, OpenMode.Output)      ''書き込み用
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then  ''  区分No.が空白なら
            Exit Sub
        End If

        ' Every record line starts with this prefix, so after Line_Analysis_IO splits it, field 0
        ' is the key and field 1 is the record kind.
        Dim dataline As String = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) + Ele_k
        Dim data As String = ""
        ' Example with key "A1" and Grid1_Col_n = 5: the line is A1, 区分番号, then the six cells of
        ' columns 0–5 as fields 2–7. Paste reads fields 3–7 into columns 1–5, so the target row
        ' keeps its own key.
        data = dataline + "区分番号"
        For j = 0 To Grid1_Col_n
            data = data + Ele_k & DataGridView1.Item(j, DataGridView1.CurrentCellAddress.Y).Value

        Next
        ' PrintLine ends the record with a newline, so paste can read it back with one LineInput.
        PrintLine(11, data)
        ' Only rows whose column 0 is nonblank are written. Their cells become fields 2 onward,
        ' which paste reads back as field ii+2 into column ii.
        For i = 0 To DataGridView2.RowCount - 1     ''    固定変数

            data = dataline + "固定変数"
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 Then
                For j = 0 To DaihenGrid_Col_n
                    data = data + Ele_k & DataGridView2.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If

        Next

        ' Part rows carry an extra grid digit, so their cells start at field 3, matching the ii+3
        ' offset in paste. A row is written only if some cell in it is nonblank, so blank rows are
        ' dropped and the pasted grid comes back compacted.
        For i = 0 To DataGridView101.RowCount - 1    ''    部位     0


            ' The digit "0" sends this row back to DataGridView101 on paste.
            data = dataline + "部位" + Ele_k + "0" ''               行先頭のタイトル
            Dim Data_exist As Boolean = False
            For j = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then ''----有りブレイク
                    Data_exist = True
                    Exit For
                End If
            Next
            If Data_exist = True Then
                For j = 0 To HiroiGrid_Col_n
                    data = data + Ele_k & DataGridView101.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If
        Next
        For i = 0 To DataGridView102.RowCount - 1    ''    部位     1
            ' The digit "1" routes this row to DataGridView102 on paste. Same row-skipping rule as
            ' above.
            data = dataline + "部位" + Ele_k + "1" ''               行先頭のタイトル
            Dim Data_exist As Boolean = False
            For j = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView102.Item(j, i).Value)) > 0 Then ''----有りブレイク
                    Data_exist = True
                    Exit For
                End If
            Next
            If Data_exist = True Then
                For j = 0 To HiroiGrid_Col_n
                    data = data + Ele_k & DataGridView102.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If
        Next
        For i = 0 To DataGridView103.RowCount - 1    ''    部位     2
            ' The digit "2" routes this row to DataGridView103 on paste.
            data = dataline + "部位" + Ele_k + "2" ''               行先頭のタイトル
            Dim Data_exist As Boolean = False
            For j = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView103.Item(j, i).Value)) > 0 Then ''----有りブレイク
                    Data_exist = True
                    Exit For
                End If
            Next
            If Data_exist = True Then
                For j = 0 To HiroiGrid_Col_n
                    data = data + Ele_k & DataGridView103.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If

        Next
        For i = 0 To DataGridView104.RowCount - 1    ''    部位     3
            ' The digit "3" routes this row to DataGridView104 on paste.
            data = dataline + "部位" + Ele_k + "3" ''               行先頭のタイトル
            Dim Data_exist As Boolean = False
            For j = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView104.Item(j, i).Value)) > 0 Then ''----有りブレイク
                    Data_exist = True
                    Exit For
                End If
            Next
            If Data_exist = True Then
                For j = 0 To HiroiGrid_Col_n
                    data = data + Ele_k & DataGridView104.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If
        Next
        For i = 0 To DataGridView105.RowCount - 1    ''    部位     4
            ' The digit "4" routes this row to DataGridView105 on paste.
            data = dataline + "部位" + Ele_k + "4" ''               行先頭のタイトル
            Dim Data_exist As Boolean = False
            For j = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView105.Item(j, i).Value)) > 0 Then ''----有りブレイク
                    Data_exist = True
                    Exit For
                End If
            Next
            If Data_exist = True Then
                For j = 0 To HiroiGrid_Col_n
                    data = data + Ele_k & DataGridView105.Item(j, i).Value
                Next
                PrintLine(11, data)
            End If
        Next

        ''--- ﾌｧｲﾙ閉
        FileClose(11)

        '' --- 　　終り　      TOP_Copy_element.tmp　という項目保存ﾌｧｲﾙへﾚｺｰﾄﾞを保存
    End Sub


    ''           貼付
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        ' OrElse keeps Item from being read when there is no current row (Y = -1).
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ''    区分No.が空白なら

        Dim FileName As String = "Top_Copy_element.tmp"

        ' Dir returns an empty string when the relative file name does not exist.
        If Len(Dir(FileName, FileAttribute.Normal)) <= 0 Then    ''---- 無し
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If FileLen(FileName) <= 0 Then    ''---- サイズ ＝ ０
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ''                コピーファイルのオープン
        FileOpen(201, FileName, OpenMode.Input)      ''読込用
        ' LineDataSet has indexes 0 to 20 (21 slots). It is re-dimensioned before every parse, so
        ' fields from a longer earlier line cannot carry over.
        Dim Element_Col As Int16 = 20
        Dim LineDataSet(Element_Col) As Object

        Dim Line_Data As String = ""
        Dim idcode_data As String = ""
        Dim title As String = ""
        Dim ii As Int16 = 0
        Dim i_Daihen As Integer = 0
        Dim i_Hiroi0 As Integer = 0
        Dim i_Hiroi1 As Integer = 0
        Dim i_Hiroi2 As Integer = 0
        Dim i_Hiroi3 As Integer = 0
        Dim i_Hiroi4 As Integer = 0

        Dim line_no As Integer = 0
        ''              ＴＯＰコピーデータの存在チェック
        Do While Not EOF(201)

            Line_Data = LineInput(201)

            ReDim LineDataSet(Element_Col)
            Call Line_Analysis_IO(Line_Data, LineDataSet, Element_Col)
            idcode_data = LineDataSet(1)             ''''     idcode
            ''    番号一致チェック
            Select Case idcode_data
                Case "区分番号"
                    line_no = line_no + 1
                    Continue Do
                Case "固定変数"
                    line_no = line_no + 1
                    Continue Do
                Case "部位"
                    line_no = line_no + 1
                    Continue Do

            End Select

        Loop
        ' A file that exists but holds no recognized record is rejected, and the grids are left
        ' unchanged.
        If line_no <= 0 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' Seek to position 1 rewinds to the file's first byte. Copy always writes the 区分番号 header
        ' first, so LineDataSet(3), column 1 of the copied row, names the source in the prompt.
        Seek(201, 1)      '1行よみだし

        Line_Data = LineInput(201)
        ReDim LineDataSet(Element_Col)
        Call Line_Analysis_IO(Line_Data, LineDataSet, Element_Col)
        idcode_data = LineDataSet(1)
        smsg = "< " & LineDataSet(3) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Both No and Cancel stop the paste.
        If ans <> MsgBoxResult.Yes Then
            ' Nothing has been cleared yet at this point, so stopping leaves the form unchanged.
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If
        ''                   各項目クリア
        Clr_Text(0)                    '' Grid1以外クリア
        Seek(201, 1)                   '' ファイルを最初に戻す
        Do While Not EOF(201)

            Line_Data = LineInput(201)

            ReDim LineDataSet(Element_Col)
            Call Line_Analysis_IO(Line_Data, LineDataSet, Element_Col)
            idcode_data = LineDataSet(1)             ''''     idcode
            title = LineDataSet(2)

            Select Case idcode_data
                Case "区分番号"
                    ' The header fields go into columns 1–5 of row DataGrid1_Cell_Y. Column 0 of
                    ' that row is not overwritten.
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = LineDataSet(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = LineDataSet(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = LineDataSet(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = LineDataSet(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = LineDataSet(7)
                Case "固定変数"

                    ' A row is added before it is filled. i_Daihen then points at it and moves on
                    ' by one per 固定変数 record.
                    DataGridView2.Rows.Add()

                    For ii = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(ii, i_Daihen).Value = LineDataSet(ii + 2)
                    Next
                    i_Daihen = i_Daihen + 1
                Case "部位"


                    ' The grid digit in field 2 picks the target part grid. A record with any
                    ' other digit is skipped.
                    If title = "0" Then
                        DataGridView101.Rows.Add()
                        For ii = 0 To HiroiGrid_Col_n
                            DataGridView101.Item(ii, i_Hiroi0).Value = LineDataSet(ii + 3)
                        Next
                        i_Hiroi0 = i_Hiroi0 + 1
                    ElseIf title = "1" Then
                        DataGridView102.Rows.Add()
                        For ii = 0 To HiroiGrid_Col_n
                            DataGridView102.Item(ii, i_Hiroi1).Value = LineDataSet(ii + 3)
                        Next
                        i_Hiroi1 = i_Hiroi1 + 1
                    ElseIf title = "2" Then
                        DataGridView103.Rows.Add()
                        For ii = 0 To HiroiGrid_Col_n
                            DataGridView103.Item(ii, i_Hiroi2).Value = LineDataSet(ii + 3)
                        Next
                        i_Hiroi2 = i_Hiroi2 + 1
                    ElseIf title = "3" Then
                        DataGridView104.Rows.Add()
                        For ii = 0 To HiroiGrid_Col_n
                            DataGridView104.Item(ii, i_Hiroi3).Value = LineDataSet(ii + 3)
                        Next
                        i_Hiroi3 = i_Hiroi3 + 1
                    ElseIf title = "4" Then
                        DataGridView105.Rows.Add()
                        For ii = 0 To HiroiGrid_Col_n
                            DataGridView105.Item(ii, i_Hiroi4).Value = LineDataSet(ii + 3)
                        Next
                        i_Hiroi4 = i_Hiroi4 + 1
                    End If

            End Select

        Loop
        FileClose(201)
        ' When koteihensuu_Area is set, the splitter is sized to 20 pixels per row plus two rows.
        ' For example, 3 rows give (3+2)*20 = 100.
        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
        End If
        ' Totals are recomputed from the pasted grids.
        Calc_Keisan()

    End Sub
    ''' <summary>
    ''' Cuts the current DataGridView1 row after a Yes/No/Cancel prompt, then recomputes totals.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim msg As String = ""
        If DataGridView1.CurrentCellAddress.Y < 0 Then      ''    区分No状態取得・表示
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            msg = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
            smsg = "< " & msg & " >を切取ります。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = vbYes Then
                ' Any error raised by Remove jumps to L1, so a failed removal shows no message.
                On Error GoTo L1
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))        ''１行Grid1　区分No部
L1:
            Else
                ' L1 is empty, so No and Cancel both leave the row in place. Calc_Keisan still
                ' runs for all three answers.
                If ans = vbNo Then
                    GoTo L1
                End If

            End If
            Calc_Keisan()

        End If
    End Sub
    ''' <summary>
    ''' Toggles each selected row between on and off. The "×" prefix on column 1 is the off state,
    ''' and the row colours follow it.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click
        For Each r As DataGridViewRow In DataGridView1.SelectedRows
            ' The current cell is moved to each row in turn before that row is changed and
            ' Put_data is called.
            DataGridView1.CurrentCell = DataGridView1.Item(0, r.Index)          '' 区分No欄セット

            ' Rows with a blank column 1 are neither toggled nor passed to Put_data.
            If Len(Trim(DataGridView1.Item(1, r.Index).Value)) > 0 Then         '' 空白でないならば

                If Mid(DataGridView1.Item(1, r.Index).Value, 1, 1) = "×" Then

                    ' If the trimmed value is only "×", column 1 becomes empty. Otherwise the
                    ' first character is removed, for example "×Wall" becomes "Wall".
                    If Len(Trim(DataGridView1.Item(1, r.Index).Value)) > 1 Then
                        DataGridView1.Item(1, r.Index).Value = Mid(DataGridView1.Item(1, r.Index).Value, 2)
                    Else
                        DataGridView1.Item(1, r.Index).Value = ""
                    End If
                    Dim COL As Integer

                    For COL = 0 To Grid1_Col_n
                        DataGridView1.Item(COL, r.Index).Style.BackColor = SystemColors.Window
                    Next

                    ' After the reset to the window colour, column 0 and column 3 get their
                    ' highlight colours back.
                    DataGridView1.Item(0, r.Index).Style.BackColor = Color.LightGreen
                    DataGridView1.Item(3, r.Index).Style.BackColor = Color.LightCyan

                Else
                    ' Prefixing "×" marks the row off, and the whole row turns gray.
                    DataGridView1.Item(1, r.Index).Value = "×" & DataGridView1.Item(1, r.Index).Value

                    Dim COL As Integer

                    For COL = 0 To Grid1_Col_n
                        DataGridView1.Item(COL, r.Index).Style.BackColor = Color.LightGray
                    Next
                End If
                Put_data()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab and lets Insert add a blank row above the current one.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown


        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the default Enter handling, so the queued Tab moves to
            ' the next cell instead.
            e.Handled = True ''エンター音抑制
            SendKeys.Send("{TAB}")

        End If
        If e.KeyData = Keys.Insert Then
            ' The new row takes the current row's index, which pushes the current row down by one.
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)   '' 挿入
            Exit Sub
        End If

    End Sub

End Class
