' Handles cell entry for grids 103 to 105 and cell edit completion for grids 101 to 103, with
' near-identical code per grid. On entry, the current cell is stored in per-grid form fields, and
' the IME mode is chosen from the column and from whether column 0 of the row is blank. Then
' master_Position is set and the shared routines DataGridView_Row_Position, Set_List_master and
' Set_DataGridView_Column_Taitol run. On edit end, a leading "*" copies data from the row above,
' and column 5 is filled from Set_Kutai_keisuu. Set_KoumokuToList_mas runs next, then rows with
' blank column 0 get length warnings, and Calc_Keisan always runs last.
Option Explicit On

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form


    '単―セルをクリックしてフォーカスが来た瞬間
    Private Sub DataGridView103_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView103.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub
        ' A blank Top_select shows a warning and leaves before the cell address is stored, so
        ' DataGrid103_Cell_X/Y keep their previous values and none of the shared routines run.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The address goes into form-level fields rather than locals, and the IME and
        ' master_Position tests below read the X value from here.
        DataGrid103_Cell_X = DataGridView103.CurrentCellAddress.X
        DataGrid103_Cell_Y = DataGridView103.CurrentCellAddress.Y

        '初期条件
        DataGridView103.ImeMode = Windows.Forms.ImeMode.Off
        ' Column 0 always gets IME on. Otherwise the rule depends on column 0 of the current row:
        ' if it is blank, only column 2 gets IME on; if it is filled, every column except 5 gets
        ' IME on. Example: column 3 with column 0 filled gives On, and column 5 with column 0
        ' filled gives Off.
        If DataGrid103_Cell_X = 0 Then
            DataGridView103.ImeMode = Windows.Forms.ImeMode.On

        ElseIf Len(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value)) <= 0 Then
            If DataGrid103_Cell_X = 2 Then
                DataGridView103.ImeMode = Windows.Forms.ImeMode.On
            Else
                DataGridView103.ImeMode = Windows.Forms.ImeMode.Off
            End If
        Else
            If DataGrid103_Cell_X = 5 Then
                DataGridView103.ImeMode = Windows.Forms.ImeMode.Off
            Else
                DataGridView103.ImeMode = Windows.Forms.ImeMode.On

            End If
        End If

        'List_master用
        If DataGridView103.CurrentCellAddress.X = 8 Then
            ' This value only lasts until the next test, which assigns master_Position again in
            ' both of its branches.
            master_Position = "項目工事区分"
        Else
            master_Position = ""
        End If
        ' This test sets the value Set_List_master reads. Column 6 on a row whose column 0 is
        ' blank gives the B3 key; every other cell gives an empty string.
        If DataGrid103_Cell_X = 6 And Len(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value)) <= 0 Then
            master_Position = "計算式桁数B3"
        Else
            master_Position = ""
        End If

        'これらのコマンドは共通コマンド
        DataGridView_Row_Position()
        ' Called after master_Position is set, so it sees the key chosen above.
        Set_List_master()

        Label_mes.Text = ""
        ' Label_mes is cleared before the column title routine runs, so any message from the
        ' previous cell does not stay on screen.
        Set_DataGridView_Column_Taitol()

    End Sub


    ''' <summary>
    ''' Same steps as the grid 103 entry handler, but it uses the DataGrid104 fields and the B4 key.
    ''' </summary>
    Private Sub DataGridView104_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView104.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub
        ' As in grid 103, a blank Top_select stops the handler before the DataGrid104 fields are
        ' updated.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DataGrid104_Cell_X = DataGridView104.CurrentCellAddress.X
        DataGrid104_Cell_Y = DataGridView104.CurrentCellAddress.Y

        '初期条件
        DataGridView104.ImeMode = Windows.Forms.ImeMode.Off
        If DataGrid104_Cell_X = 0 Then
            DataGridView104.ImeMode = Windows.Forms.ImeMode.On

        ElseIf Len(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value)) <= 0 Then
            If DataGrid104_Cell_X = 2 Then
                DataGridView104.ImeMode = Windows.Forms.ImeMode.On
            Else
                DataGridView104.ImeMode = Windows.Forms.ImeMode.Off
            End If
        Else
            If DataGrid104_Cell_X = 5 Then
                DataGridView104.ImeMode = Windows.Forms.ImeMode.Off
            Else
                DataGridView104.ImeMode = Windows.Forms.ImeMode.On

            End If
        End If

        'List_master用
        If DataGridView104.CurrentCellAddress.X = 8 Then
            master_Position = "項目工事区分"
        Else
            master_Position = ""
        End If
        ' Column 6 on a row with blank column 0 yields the B4 key; any other cell leaves
        ' master_Position empty for Set_List_master.
        If DataGrid104_Cell_X = 6 And Len(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value)) <= 0 Then
            master_Position = "計算式桁数B4"
        Else
            master_Position = ""
        End If

        'これらのコマンドは共通コマンド
        DataGridView_Row_Position()
        Set_List_master()

        Label_mes.Text = ""
        Set_DataGridView_Column_Taitol()

    End Sub


    ''' <summary>
    ''' Same steps as the grid 103 entry handler, but it uses the DataGrid105 fields and the B5 key.
    ''' </summary>
    Private Sub DataGridView105_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView105.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DataGrid105_Cell_X = DataGridView105.CurrentCellAddress.X
        DataGrid105_Cell_Y = DataGridView105.CurrentCellAddress.Y

        '初期条件
        DataGridView105.ImeMode = Windows.Forms.ImeMode.Off
        If DataGrid105_Cell_X = 0 Then
            DataGridView105.ImeMode = Windows.Forms.ImeMode.On

        ElseIf Len(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value)) <= 0 Then
            If DataGrid105_Cell_X = 2 Then
                DataGridView105.ImeMode = Windows.Forms.ImeMode.On
            Else
                DataGridView105.ImeMode = Windows.Forms.ImeMode.Off
            End If
        Else
            If DataGrid105_Cell_X = 5 Then
                DataGridView105.ImeMode = Windows.Forms.ImeMode.Off
            Else
                DataGridView105.ImeMode = Windows.Forms.ImeMode.On

            End If
        End If

        'List_master用
        If DataGridView105.CurrentCellAddress.X = 8 Then
            master_Position = "項目工事区分"
        Else
            master_Position = ""
        End If
        ' Column 6 on a row with blank column 0 yields the B5 key; otherwise master_Position ends
        ' empty.
        If DataGrid105_Cell_X = 6 And Len(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value)) <= 0 Then
            master_Position = "計算式桁数B5"
        Else
            master_Position = ""
        End If

        'これらのコマンドは共通コマンド
        DataGridView_Row_Position()
        Set_List_master()

        Label_mes.Text = ""
        Set_DataGridView_Column_Taitol()

    End Sub

    Private Sub DataGridView101_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' Edit_On_New_Row gets the grid, the event data and this handler's own address; when it
        ' returns True, nothing below runs for this edit.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        '先頭文字が*なら、真上と同じデータを入力する。
        If DataGridView101.CurrentCellAddress.Y > 0 Then

            ' Row 0 has no row above, so there a leading "*" is left as typed. In column 0 a "*"
            ' copies the whole row from above; in any other column it copies only that one cell.
            If DataGridView101.CurrentCellAddress.X = 0 Then '厚み
                If Mid(DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    Dim i As Int16
                    ' Columns 0 through HiroiGrid_Col_n are copied in order, so column 0 is
                    ' overwritten first. The blank test for column 4 therefore reads the copied
                    ' value. Example: if the row above has a blank column 0, then after i = 0 the
                    ' current column 0 is blank too, and column 4 is skipped.
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value)) <= 0 And i = 4 Then
                        Else
                            DataGridView101(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                        End If
                    Next
                End If
            Else '解説、計算式
                If Mid(DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If


        '厚みが入ったら項目工事区分、社内管理用コードを逆入力する
        If Len(Trim(DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value)) > 0 Then
            Dim Buf As String = ""
            ' The trimmed texts of columns 0 to 4 go in, along with Buf. Only when Buf comes back
            ' non-blank is it written to column 5, so an empty result keeps the existing column 5.
            Set_Kutai_keisuu(Trim(DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value), Trim(DataGridView101(1, DataGridView101.CurrentCellAddress.Y).Value), Trim(DataGridView101(2, DataGridView101.CurrentCellAddress.Y).Value), Trim(DataGridView101(3, DataGridView101.CurrentCellAddress.Y).Value), Trim(DataGridView101(4, DataGridView101.CurrentCellAddress.Y).Value), Buf)
            If Len(Trim(Buf)) > 0 Then
                DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value = Buf '厚み入れたら計算式を入れる
            End If
        End If

        '入力されたことに入れた瞬間、項目リストに転記する
        Set_KoumokuToList_mas()

        ' Set_KoumokuToList_mas has already run on the row as the copy and column 5 fill left it.
        ' The length checks here apply only to rows with a blank column 0, and they only warn: the
        ' text is kept and Calc_Keisan still runs.
        If Len(Trim(DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value)) <= 0 Then '厚み入ってない

            If DataGridView101.CurrentCellAddress.X = 2 Then '解説
                Dim kaisetu_moji_max As Int16
                ' The LenB count of the trimmed text is compared with 26. Example: a count of 30
                ' shows a message containing <30>, but the cell keeps all 30.
                kaisetu_moji_max = CShort(LenB(Trim(DataGridView101(2, DataGridView101.CurrentCellAddress.Y).Value)))
                If kaisetu_moji_max > 26 Then
                    smsg = "解説が半角<" & CStr(kaisetu_moji_max) & ">文字です。max半角<26>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If

            ElseIf DataGridView101.CurrentCellAddress.X = 3 Then '計算式
                Dim keisansiki_moji_max As Int16
                keisansiki_moji_max = CShort(LenB(Trim(DataGridView101(3, DataGridView101.CurrentCellAddress.Y).Value)))
                ' A count above 65 shows a warning. A count of 0 means the formula was emptied, so
                ' columns 4, 5 and 6 of the row are cleared together with it.
                If keisansiki_moji_max > 65 Then
                    smsg = "計算式が半角<" & CStr(keisansiki_moji_max) & ">文字です。max半角<65>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ElseIf keisansiki_moji_max <= 0 Then
                    DataGridView101(4, DataGridView101.CurrentCellAddress.Y).Value = ""
                    DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value = ""
                    DataGridView101(6, DataGridView101.CurrentCellAddress.Y).Value = ""
                End If

            ElseIf DataGridView101.CurrentCellAddress.X = 4 Then '代入変数
                Dim daiyuu_moji_max As Int16
                daiyuu_moji_max = CShort(LenB(Trim(DataGridView101(4, DataGridView101.CurrentCellAddress.Y).Value)))
                ' The assigned-variable column allows a count of up to 4; a count of 5 or more
                ' shows a warning but keeps the value.
                If daiyuu_moji_max > 4 Then
                    smsg = "代入変数が半角<" & CStr(daiyuu_moji_max) & ">文字です。max半角<4>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If


        '代入変数、計算式を項目工事リストから逆入力工事
        Calc_Keisan()


    End Sub


    ''' <summary>
    ''' Same steps as the grid 101 edit handler, applied to grid 102.
    ''' </summary>
    Private Sub DataGridView102_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView102.CellEndEdit
        If Edit_On_New_Row(DataGridView102, e, AddressOf DataGridView102_CellEndEdit) Then Exit Sub
        '先頭文字が*なら、真上と同じデータを入力する。
        If DataGridView102.CurrentCellAddress.Y > 0 Then

            ' Column 0 copies the full row from the row above, and other columns copy a single
            ' cell. Either way the cell must start with "*" and the row must not be row 0.
            If DataGridView102.CurrentCellAddress.X = 0 Then '厚み
                If Mid(DataGridView102(DataGridView102.CurrentCellAddress.X, DataGridView102.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    Dim i As Int16
                    ' Column 0 is copied first, so the column 4 skip depends on the copied column
                    ' 0 value.
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView102(0, DataGridView102.CurrentCellAddress.Y).Value)) <= 0 And i = 4 Then
                        Else
                            DataGridView102(i, DataGridView102.CurrentCellAddress.Y).Value = DataGridView102(i, DataGridView102.CurrentCellAddress.Y - 1).Value
                        End If
                    Next
                End If
            Else '解説、計算式
                If Mid(DataGridView102(DataGridView102.CurrentCellAddress.X, DataGridView102.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    DataGridView102(DataGridView102.CurrentCellAddress.X, DataGridView102.CurrentCellAddress.Y).Value = DataGridView102(DataGridView102.CurrentCellAddress.X, DataGridView102.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If


        '厚みが入ったら項目工事区分、社内管理用コードを逆入力する
        If Len(Trim(DataGridView102(0, DataGridView102.CurrentCellAddress.Y).Value)) > 0 Then
            Dim Buf As String = ""
            ' Column 5 is replaced only when Buf comes back non-blank.
            Set_Kutai_keisuu(Trim(DataGridView102(0, DataGridView102.CurrentCellAddress.Y).Value), Trim(DataGridView102(1, DataGridView102.CurrentCellAddress.Y).Value), Trim(DataGridView102(2, DataGridView102.CurrentCellAddress.Y).Value), Trim(DataGridView102(3, DataGridView102.CurrentCellAddress.Y).Value), Trim(DataGridView102(4, DataGridView102.CurrentCellAddress.Y).Value), Buf)
            If Len(Trim(Buf)) > 0 Then
                DataGridView102(5, DataGridView102.CurrentCellAddress.Y).Value = Buf '厚み入れたら計算式を入れる
            End If
        End If


        '入力されたことに入れた瞬間、項目リストに転記する
        Set_KoumokuToList_mas()

        ' The warnings below apply only when column 0 is blank, and none of them stop Calc_Keisan
        ' from running.
        If Len(Trim(DataGridView102(0, DataGridView102.CurrentCellAddress.Y).Value)) <= 0 Then '厚み入ってない

            If DataGridView102.CurrentCellAddress.X = 2 Then '解説
                Dim kaisetu_moji_max As Int16
                kaisetu_moji_max = CShort(LenB(Trim(DataGridView102(2, DataGridView102.CurrentCellAddress.Y).Value)))
                If kaisetu_moji_max > 26 Then
                    smsg = "解説が半角<" & CStr(kaisetu_moji_max) & ">文字です。max半角<26>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If

            ElseIf DataGridView102.CurrentCellAddress.X = 3 Then '計算式
                Dim keisansiki_moji_max As Int16
                keisansiki_moji_max = CShort(LenB(Trim(DataGridView102(3, DataGridView102.CurrentCellAddress.Y).Value)))
                ' The limits match grid 101: 26 for the explanation, 65 for the formula and 4 for
                ' the variable. An emptied formula clears columns 4 to 6.
                If keisansiki_moji_max > 65 Then
                    smsg = "計算式が半角<" & CStr(keisansiki_moji_max) & ">文字です。max半角<65>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ElseIf keisansiki_moji_max <= 0 Then
                    DataGridView102(4, DataGridView102.CurrentCellAddress.Y).Value = ""
                    DataGridView102(5, DataGridView102.CurrentCellAddress.Y).Value = ""
                    DataGridView102(6, DataGridView102.CurrentCellAddress.Y).Value = ""
                End If

            ElseIf DataGridView102.CurrentCellAddress.X = 4 Then '代入変数
                Dim daiyuu_moji_max As Int16
                daiyuu_moji_max = CShort(LenB(Trim(DataGridView102(4, DataGridView102.CurrentCellAddress.Y).Value)))
                If daiyuu_moji_max > 4 Then
                    smsg = "代入変数が半角<" & CStr(daiyuu_moji_max) & ">文字です。max半角<4>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If


        '代入変数、計算式を項目工事リストから逆入力工事
        Calc_Keisan()


    End Sub


    ''' <summary>
    ''' Same steps as the grid 101 edit handler, applied to grid 103.
    ''' </summary>
    Private Sub DataGridView103_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView103.CellEndEdit
        If Edit_On_New_Row(DataGridView103, e, AddressOf DataGridView103_CellEndEdit) Then Exit Sub
        '先頭文字が*なら、真上と同じデータを入力する。
        If DataGridView103.CurrentCellAddress.Y > 0 Then

            ' With a leading "*" on any row after the first, column 0 pulls the whole row from
            ' above and other columns pull only their own cell.
            If DataGridView103.CurrentCellAddress.X = 0 Then '厚み
                If Mid(DataGridView103(DataGridView103.CurrentCellAddress.X, DataGridView103.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    Dim i As Int16
                    ' Column 0 is copied before the test reads it, so a blank column 0 above means
                    ' column 4 is left as it was.
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value)) <= 0 And i = 4 Then
                        Else
                            DataGridView103(i, DataGridView103.CurrentCellAddress.Y).Value = DataGridView103(i, DataGridView103.CurrentCellAddress.Y - 1).Value
                        End If
                    Next
                End If
            Else '解説、計算式
                If Mid(DataGridView103(DataGridView103.CurrentCellAddress.X, DataGridView103.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    DataGridView103(DataGridView103.CurrentCellAddress.X, DataGridView103.CurrentCellAddress.Y).Value = DataGridView103(DataGridView103.CurrentCellAddress.X, DataGridView103.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If


        '厚みが入ったら項目工事区分、社内管理用コードを逆入力する
        If Len(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value)) > 0 Then
            Dim Buf As String = ""
            ' The trimmed columns 0 to 4 go to Set_Kutai_keisuu, and a non-blank Buf becomes
            ' column 5.
            Set_Kutai_keisuu(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value), Trim(DataGridView103(1, DataGridView103.CurrentCellAddress.Y).Value), Trim(DataGridView103(2, DataGridView103.CurrentCellAddress.Y).Value), Trim(DataGridView103(3, DataGridView103.CurrentCellAddress.Y).Value), Trim(DataGridView103(4, DataGridView103.CurrentCellAddress.Y).Value), Buf)
            If Len(Trim(Buf)) > 0 Then
                DataGridView103(5, DataGridView103.CurrentCellAddress.Y).Value = Buf '厚み入れたら計算式を入れる
            End If
        End If


        '入力されたことに入れた瞬間、項目リストに転記する
        Set_KoumokuToList_mas()

        ' Only rows with a blank column 0 get the length warnings; the edit is kept whatever the
        ' count.
        If Len(Trim(DataGridView103(0, DataGridView103.CurrentCellAddress.Y).Value)) <= 0 Then '厚み入ってない

            If DataGridView103.CurrentCellAddress.X = 2 Then '解説
                Dim kaisetu_moji_max As Int16
                kaisetu_moji_max = CShort(LenB(Trim(DataGridView103(2, DataGridView103.CurrentCellAddress.Y).Value)))
                If kaisetu_moji_max > 26 Then
                    smsg = "解説が半角<" & CStr(kaisetu_moji_max) & ">文字です。max半角<26>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If

            ElseIf DataGridView103.CurrentCellAddress.X = 3 Then '計算式
                Dim keisansiki_moji_max As Int16
                keisansiki_moji_max = CShort(LenB(Trim(DataGridView103(3, DataGridView103.CurrentCellAddress.Y).Value)))
                ' An over-long formula only warns. An empty one clears the dependent columns 4, 5
                ' and 6 before Calc_Keisan runs.
                If keisansiki_moji_max > 65 Then
                    smsg = "計算式が半角<" & CStr(keisansiki_moji_max) & ">文字です。max半角<65>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ElseIf keisansiki_moji_max <= 0 Then
                    DataGridView103(4, DataGridView103.CurrentCellAddress.Y).Value = ""
                    DataGridView103(5, DataGridView103.CurrentCellAddress.Y).Value = ""
                    DataGridView103(6, DataGridView103.CurrentCellAddress.Y).Value = ""
                End If

            ElseIf DataGridView103.CurrentCellAddress.X = 4 Then '代入変数
                Dim daiyuu_moji_max As Int16
                daiyuu_moji_max = CShort(LenB(Trim(DataGridView103(4, DataGridView103.CurrentCellAddress.Y).Value)))
                ' Like the other grids, the variable column warns above a count of 4, and
                ' Calc_Keisan then runs as the final step.
                If daiyuu_moji_max > 4 Then
                    smsg = "代入変数が半角<" & CStr(daiyuu_moji_max) & ">文字です。max半角<4>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If


        '代入変数、計算式を項目工事リストから逆入力工事
        Calc_Keisan()


    End Sub

End Class
