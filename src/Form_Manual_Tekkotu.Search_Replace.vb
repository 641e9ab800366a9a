' Runs a search-and-replace pass over the form's input data file. It also refreshes local copies
' of master files and moves selected rows of DataGridView101 up. The search handler first checks
' the option radio buttons and the criteria in row 0 of DataGridView201. It then flushes pending
' input through Put_data and Connection_Data and copies Data_path line by line into a temporary
' work file. Matches are listed in List_Serch, and in replace mode matched records are rebuilt
' from row 1 of DataGridView201. Only in replace mode is the work file copied back over Data_path,
' after which DataGridView1 is reloaded.
Option Explicit On
Imports System

Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each guard below shows a message and returns before any file is touched. The checks run in
    ''' order: operation (RadioButton1/2), method (RadioButton21/22), target (RadioButton11/12),
    ''' then the criteria themselves.
    ''' </summary>
    Private Sub Button_Serch_Click(sender As Object, e As EventArgs) Handles Button_Serch.Click
        ' P_Search ends True only if the chosen method has something to match: rows in
        ' DataGridView1 for RadioButton21, or at least one ticked column with text for
        ' RadioButton22.
        Dim P_Search As Boolean = False
        If RadioButton1.Checked = False And RadioButton2.Checked = False Then
            smsg = "<●検索･置換>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        If RadioButton21.Checked = False And RadioButton22.Checked = False Then
            smsg = "<●方法>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If RadioButton11.Checked = False And RadioButton12.Checked = False Then
            smsg = "<●対象>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' With RadioButton11 the loop later keeps only 拾い records whose current section number Kbn
        ' equals Top_select, so a blank Top_select is rejected here.
        If RadioButton11.Checked = True Then
            If Len(Trim(Top_select)) <= 0 Then
                smsg = "<当該拾いのみ>を指定していますが、拾い区分No.が選択されていません"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

        End If

        ' RadioButton21 compares every column whether or not its check box is ticked and needs all
        ' of them to match, so it only requires DataGridView1 to hold rows.
        If RadioButton21.Checked = True Then
            If DataGridView1.RowCount <= 0 Then
                smsg = "<全件対象>を指定していますが、データ件数が<ｾﾞﾛ>以下です"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            Else
                P_Search = True
            End If
        Else
            '-----------------------------------
            If Check_kbn.Checked = True Then
                ' In RadioButton22 mode each ticked check box needs search text in its column of
                ' DataGridView201 row 0; a ticked column left blank aborts, and unticked ones are
                ' ignored. Columns 0 to 7 here follow the same order as the smatch flags below.
                If Len(Trim(CStr(DataGridView201.Item(0, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<区分>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If

            If Check_ksy.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(1, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<工種>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_kou.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(2, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<項目>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_zai.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(3, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<材種>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_tek1.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(4, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<摘要1>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_tek2.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(5, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<摘要2>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_tan.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(6, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<単位>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If Check_mem.Checked = True Then
                If Len(Trim(CStr(DataGridView201.Item(7, 0).Value))) > 0 Then
                    P_Search = True
                Else
                    smsg = "<メモ>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
        End If
        ' P_Search can still be False only in RadioButton22 mode with no check box ticked.
        If P_Search = False Then
            smsg = "検索・置換指定がされていません"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim Kind_Disp As String
        Kind_Disp = "検索"
        ' Kind_Disp only changes the wording of the confirmation prompt.
        If RadioButton2.Checked = True Then Kind_Disp = "置換"
        smsg = "< 指定された検索項目を" & Kind_Disp & " >します。よろしいですか？"
        ' Anything other than Yes (No, Cancel or closing the box) ends the handler. RadioButton12
        ' and replace mode each add one more Yes/No/Cancel confirmation.
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)


        Dim Zenkensyori As Boolean = False
        Dim Connfirm As Boolean = False
        If ans = MsgBoxResult.Yes Then
            '------------------------------------
            If RadioButton12.Checked = True Then
                smsg = "■全件対象ですよ！"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = MsgBoxResult.Yes Then
                Else
                    smsg = "処理中止します"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            If RadioButton2.Checked = True Then
                smsg = "≪置換≫の後は戻せませんよ！実行しますか？"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = MsgBoxResult.Yes Then
                Else
                    smsg = "処理中止します"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If

        Else
            Exit Sub
        End If
        List_Serch.Items.Clear()
        ' Put_data and Connection_Data run before reading so that edits still on screen are in
        ' Data_path when it is scanned. The file must then exist and be non-empty.
        Put_data()          '10/06/18hide
        Connection_Data()   ' 入力中のデータを入力データファイルへ

        Connfirm = False
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If (FileLen(Data_path) > 0) Then
                Connfirm = True
            End If
        End If
        If Connfirm = False Then
            smsg = "入力ﾃﾞｰﾀが見あたりません"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' Every non-blank input line is written to the work file, changed or not. In replace mode
        ' the work file is therefore a full copy of the data with blank lines dropped; in search
        ' mode it is written but not copied back.
        FileOpen(1, Data_path, OpenMode.Input)
        Dim Work_Path As String = Data_Dir & "\Temp\Serch_Work.tmp"
        FileOpen(101, Work_Path, OpenMode.Output)

        Dim n_k As Short

        Dim lmax_k As Short = 20
        ' txt receives the fields that Line_Analysis_IO splits out of one line, indexes 0 to
        ' lmax_k.
        Dim txt(lmax_k) As Object
        Dim ktxt As String = ""
        Dim ktxt2 As String = ""
        Dim Kbn As String = ""
        '------------------------------------------------------------------
        Dim Search_kbn As String = Trim(CStr(DataGridView201.Item(0, 0).Value))
        Dim Search_ksy As String = Trim(CStr(DataGridView201.Item(1, 0).Value))
        Dim Search_kou As String = Trim(CStr(DataGridView201.Item(2, 0).Value))
        Dim Search_zai As String = Trim(CStr(DataGridView201.Item(3, 0).Value))
        Dim Search_tek1 As String = Trim(CStr(DataGridView201.Item(4, 0).Value))
        Dim Search_tek2 As String = Trim(CStr(DataGridView201.Item(5, 0).Value))
        Dim Search_tan As String = Trim(CStr(DataGridView201.Item(6, 0).Value))
        Dim Search_mem As String = Trim(CStr(DataGridView201.Item(7, 0).Value))
        Dim ConS As Short

        While Not EOF(1)
            ktxt = LineInput(1)

            If (Len(Trim(ktxt)) > 0) Then

                ktxt2 = ktxt
                ' ReDim empties txt before each parse, so fields from the previous line cannot
                ' survive when the current line has fewer fields.
                ReDim txt(lmax_k)
                Call Line_Analysis_IO(ktxt, txt, lmax_k)

                ' A 区分番号 record starts a new section. Its number is kept in Kbn for the 拾い records
                ' that follow, and a header line is added to List_Serch.
                If txt(1) = "区分番号" Then
                    Kbn = CStr(txt(2))
                    List_Serch.SelectedIndex = List_Serch.Items.Add(Trim("■No." & Kbn & "--------------------------------------"))
                End If
                ' Only 拾い records are matched, and with RadioButton11 they must also lie in the
                ' section equal to Top_select. Any other record passes through with ktxt2 still
                ' equal to the original line.
                If txt(1) = "拾い" And (RadioButton11.Checked = False Or Trim(Kbn) = Top_select) Then

                    ' smatch(0..7) maps to fields txt(2) to txt(8), then txt(16) for the memo
                    ' column. Matching is exact equality after trimming, not a substring test: a
                    ' field " ABC " matches search text "ABC" but not "AB". A flag stays False
                    ' when its column is not compared, so in RadioButton22 mode unticked columns
                    ' never count as matches.
                    Dim smatch(Search_Col_n) As Boolean

                    For n_k = 0 To Search_Col_n
                        smatch(n_k) = False
                    Next

                    If Check_kbn.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(2))) = Search_kbn Then smatch(0) = True
                    End If
                    If Check_ksy.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(3))) = Search_ksy Then smatch(1) = True
                    End If
                    If Check_kou.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(4))) = Search_kou Then smatch(2) = True
                    End If
                    If Check_zai.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(5))) = Search_zai Then smatch(3) = True
                    End If
                    If Check_tek1.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(6))) = Search_tek1 Then smatch(4) = True
                    End If
                    If Check_tek2.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(7))) = Search_tek2 Then smatch(5) = True
                    End If
                    If Check_tan.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(8))) = Search_tan Then smatch(6) = True
                    End If
                    If Check_mem.Checked = True Or RadioButton21.Checked = True Then
                        If Trim(CStr(txt(16))) = Search_mem Then smatch(7) = True
                    End If


                    Dim ktxtchar As String
                    Dim kcol As Short
                    ' ktxtchar is only the display form for List_Serch: field 0 followed by fields
                    ' 1 to RckutaiGrid_Col_n, each trimmed and joined with "|".
                    ktxtchar = CStr(txt(0))
                    For kcol = 1 To RckutaiGrid_Col_n
                        ktxtchar = ktxtchar & "|" & Trim(CStr(txt(kcol)))
                    Next
                    ' RadioButton21 is an AND search: the record is listed only if all flags 0 to
                    ' Search_Col_n are True.
                    If RadioButton21.Checked = True Then
                        Dim Cnddtn1 As Boolean = True
                        For n_k = 0 To Search_Col_n
                            If smatch(n_k) = False Then
                                Cnddtn1 = False
                                Exit For
                            End If
                        Next
                        If Cnddtn1 = True Then
                            If Len(Trim(ktxtchar)) > 0 Then
                                List_Serch.SelectedIndex = List_Serch.Items.Add(ktxtchar)
                            End If


                            ' In AND mode the line is rebuilt with Ele_k separators. Fields 0 and
                            ' 1 are kept, and every compared column is replaced from
                            ' DataGridView201 row 1. Fields 9 to 15 are kept, and the last grid
                            ' column goes into the memo position. An empty replacement cell writes
                            ' an empty field.
                            If RadioButton2.Checked = True Then

                                ktxt2 = txt(0) & Ele_k & txt(1)
                                For ConS = 0 To Search_Col_n - 1
                                    ktxt2 = ktxt2 & Ele_k & Trim(DataGridView201.Item(ConS, 1).Value)
                                    Dim CONSS As String = Trim(DataGridView201.Item(ConS, 1).Value)
                                Next
                                ktxt2 = ktxt2 & Ele_k & txt(9) & Ele_k & txt(10) & Ele_k & txt(11)
                                ktxt2 = ktxt2 & Ele_k & txt(12) & Ele_k & txt(13) & Ele_k & txt(14) & Ele_k & txt(15)
                                ktxt2 = ktxt2 & Ele_k & Trim(DataGridView201.Item(Search_Col_n, 1).Value)
                            End If
                        End If
                    ElseIf RadioButton22.Checked = True Then
                        ' RadioButton22 is an OR search: the first True flag is enough to list the
                        ' record once, and the loop stops there.
                        Dim Cndtu_hantei_Pile As Boolean = False
                        For n_k = 0 To Search_Col_n
                            If smatch(n_k) = True Then
                                If Len(Trim(ktxtchar)) > 0 Then
                                    List_Serch.SelectedIndex = List_Serch.Items.Add(ktxtchar)
                                End If
                                Cndtu_hantei_Pile = True

                                Exit For
                            End If
                        Next
                        If Cndtu_hantei_Pile = True Then
                            If RadioButton2.Checked = True Then

                                ' In OR mode only the columns whose flag is True are rewritten
                                ' from row 1 of DataGridView201; every other field is copied from
                                ' the parsed line. Example: if only flags 1 and Search_Col_n are
                                ' True, txt(3) and the memo field are replaced, while txt(2) and
                                ' txt(4) to txt(15) are kept.
                                ktxt2 = txt(0) & Ele_k & txt(1)
                                For ConS = 0 To Search_Col_n - 1
                                    If smatch(ConS) = True Then
                                        ktxt2 = ktxt2 & Ele_k & Trim(DataGridView201.Item(ConS, 1).Value)
                                    Else
                                        ktxt2 = ktxt2 & Ele_k & txt(ConS + 2)
                                    End If

                                Next
                                ktxt2 = ktxt2 & Ele_k & txt(9) & Ele_k & txt(10) & Ele_k & txt(11)
                                ktxt2 = ktxt2 & Ele_k & txt(12) & Ele_k & txt(13) & Ele_k & txt(14) & Ele_k & txt(15)
                                If smatch(Search_Col_n) = True Then
                                    ktxt2 = ktxt2 & Ele_k & Trim(DataGridView201.Item(Search_Col_n, 1).Value)
                                Else
                                    ktxt2 = ktxt2 & Ele_k & txt(16)
                                End If
                            End If
                        End If
                    End If
                End If

                ' Written for every non-blank line: the rebuilt ktxt2 for a replaced record,
                ' otherwise the original text.
                PrintLine(101, ktxt2)

            End If
        End While
        '------------------------------------------------------------------
        FileClose(1)
        FileClose(101)
        ' Only in replace mode does the work file overwrite Data_path, and only if it exists and
        ' has content. An empty result leaves the data file as it was.
        If RadioButton2.Checked = True Then
            '------------------------------------

            If Len(Dir(Work_Path, FileAttribute.Normal)) > 0 Then
                If (FileLen(Work_Path) > 0) Then
                    FileCopy(Work_Path, Data_path)
                End If
            End If
        End If
        ' DataGridView1 is reloaded from the data. Top_select and the detail view are then reset
        ' from the grid's current row.
        DataGridView1.Rows.Clear()
        Start_DataGridview1()
        Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(Trim(Top_select)) > 0 Then Call Manual_Kutai_Get(Trim(CStr(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)), "")
    End Sub
    ''' <summary>
    ''' Fills Data_Dir with any master file that is missing or empty there, copying it from
    ''' Master_Dir. The names are mas_koz_file(0..mas_koz_n) followed by mas_Ste_Zai.dat. A
    ''' non-empty file already in Data_Dir is not copied over.
    ''' </summary>
    Private Sub Copy_S_master()

        Dim msg As String
        Dim ans As MsgBoxResult

        Dim Mas_filename As String = ""
        Dim S_Mas_filename As String = ""
        Dim ktxt As String = ""
        Dim nn As Short = 0
        For nn = 0 To mas_koz_n + 1
            Select Case nn
                Case 0 To mas_koz_n
                    ktxt = mas_koz_file(nn)
                Case mas_koz_n + 1
                    ktxt = "mas_Ste_Zai.dat"
                Case Else
                    Exit Sub
            End Select

            Mas_filename = Master_Dir & "\" & ktxt
            S_Mas_filename = Data_Dir & "\" & ktxt

            ' ConfirmA is True when the Data_Dir copy is absent or zero bytes and so needs
            ' copying.
            Dim ConfirmA As Boolean = False
            If Len(Dir(S_Mas_filename, FileAttribute.Normal)) > 0 Then
                If (FileLen(S_Mas_filename) > 0) Then
                Else
                    ConfirmA = True
                End If
            Else
                ConfirmA = True
            End If
            If ConfirmA = True Then

                ' Confirm is True when the Master_Dir source is missing or empty. That name is
                ' skipped with a message and the loop moves on to the next one.
                Dim Confirm As Boolean = False
                If Len(Dir(Mas_filename, FileAttribute.Normal)) > 0 Then

                    If (FileLen(Mas_filename) > 0) Then
                    Else
                        Confirm = True
                    End If
                Else
                    Confirm = True
                End If
                If Confirm = True Then
                    msg = "Master_Dirに<" & ktxt & ">が見当たりません。"
                    ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    FileCopy(Mas_filename, S_Mas_filename)

                End If
            End If
        Next

    End Sub
    '---------------------------------------------------------------------------

    Private Sub Button_up_Click(sender As Object, e As EventArgs) Handles Button_up.Click
        ' Moves the selected rows of DataGridView101 up one place as a single block; the rows need
        ' not be adjacent.
        Dim icol As Integer
        Dim irow As Integer = 0
        Dim ctyuu As Integer = 0
        Dim Data_Max As Integer = DataGridView101.RowCount - 1
        Dim sa(,) As String
        ReDim sa(Grid101_Col_n, ctyuu)
        ' ctyuu is the selected-row count minus one, which is the last index used in sa.
        ctyuu = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
        If ctyuu < 0 Then

            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Only row 0 is examined here, since the loop leaves at row 1. The move is refused only
        ' when the first row is selected.
        For irow = 0 To Data_Max

            If irow = 0 Then
                If DataGridView101.Rows(irow).Selected = True Then
                    smsg = "<これより上には移動できません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            Else
                Exit For
            End If

        Next

        ReDim sa(Grid101_Col_n, ctyuu)
        Dim sb(,) As String
        ReDim sb(Grid101_Col_n, DataGridView101.RowCount)
        Dim top_k As Integer = -1
        Dim sa_k As Integer = 0
        Dim sb_k As Integer = 0
        ' Selected rows are copied into sa and the rest into sb, each keeping grid order. top_k
        ' records the index of the first selected row.
        For irow = 0 To Data_Max
            If DataGridView101.Rows(irow).Selected = True Then
                If top_k < 0 Then top_k = irow
                For icol = 0 To Grid101_Col_n

                    sa(icol, sa_k) = CStr(DataGridView101.Item(icol, irow).Value)
                Next
                sa_k = sa_k + 1
            Else
                For icol = 0 To Grid101_Col_n


                    sb(icol, sb_k) = CStr(DataGridView101.Item(icol, irow).Value)
                Next

                sb_k = sb_k + 1
            End If
        Next


        ' The grid is rewritten in place. At row top_k-1 the whole sa block is written and irow is
        ' advanced past it; every other row takes the next sb entry. Example: rows A,B,C,D,E with
        ' C and E selected give top_k = 2, sa = C,E and sb = A,B,D. The result is A,C,E,B,D with C
        ' and E still selected.
        sa_k = 0
        sb_k = 0
        For irow = 0 To Data_Max
            If irow = top_k - 1 Then
                For sa_k = 0 To ctyuu

                    For icol = 0 To Grid101_Col_n


                        DataGridView101.Item(icol, irow).Value = sa(icol, sa_k)
                        DataGridView101.Rows(irow).Selected = True
                    Next
                    irow = irow + 1
                Next

            End If

            For icol = 0 To Grid101_Col_n
                DataGridView101.Item(icol, irow).Value = sb(icol, sb_k)
            Next

            sb_k = sb_k + 1
            DataGridView101.Rows(irow).Selected = False
        Next
        Put_data()
    End Sub

End Class
