' Handles the slab form's grid: right-click paste and cut, toggling rows on and off, cell entry
' and end-of-edit checks, and row numbers in the row header. Paste reads the temp file twice. The
' first pass counts the records. The second pass splits each line with Line_Analysis_IO, and the
' record's first field decides whether it fills the current grid row or one group of text boxes;
' Calc_Keisan then runs once. CellEnter stores DataGrid1_Cell_X/Y and check_Top_no, and paste and
' CellEndEdit rely on them. Changes are saved through Put_Data, and a disabled row is marked by a
' leading "×" in column 2 and a gray background.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports System.Runtime.InteropServices
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

#Region "右クリックメニュー"
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        ' Pasting needs a selected row whose column 0 already holds a 区分番号, because that row
        ' receives the copied values and keeps its own key.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim tmp_dat As String
        tmp_dat = "Top_Copy_element_r.tmp"
        ' Dir returns an empty string when the file is missing. The bare file name is resolved
        ' against the current directory.
        If Len(Dir(tmp_dat)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If FileLen(tmp_dat) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' File number 201 stays open from here on, so every early exit below closes it before
        ' leaving.
        FileOpen(201, tmp_dat, OpenMode.Input)
        Dim idy As Short
        ' icou is re-dimensioned to indexes 0..30 for each line; the sections below read fields up
        ' to icou(21).
        idy = 30                                    '項目数
        Dim icou(idy) As Object
        Dim buff As String
        Dim keyword As String
        Dim Keyword2 As String
        Dim pp As Short
        Dim mm As Integer
        Dim nn As Integer
        Dim Com_max As Integer
        buff = ""
        keyword = ""
        Keyword2 = ""
        pp = 0
        mm = 0
        nn = 0
        Com_max = 0
        ' The first pass only counts 区分番号 and ｽﾗﾌﾞ配置 records. A file with a single 区分番号 line gives
        ' Com_max = 1 and is rejected, while one line of each kind gives 2 and passes.
        Do While Not EOF(201)
            buff = LineInput(201)
            ReDim icou(idy)
            Call Line_Analysis_IO(buff, icou, idy)
            keyword = icou(1)                       '文書の種類
            If keyword = "区分番号" Then
                Com_max = Com_max + 1
            ElseIf keyword = "ｽﾗﾌﾞ配置" Then
                Com_max = Com_max + 1
            End If
        Loop
        If Com_max < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If
        ' Seek to byte 1 rewinds the file, so the first line is read again just to show its fourth
        ' field in the confirmation. For a 区分番号 line, that field is the value later pasted into
        ' grid column 2.
        Seek(201, 1)                                '1行読んでみる
        buff = LineInput(201)
        ReDim icou(idy)
        Call Line_Analysis_IO(buff, icou, idy)
        keyword = icou(1)
        smsg = "< " & icou(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' The text boxes are cleared before the paste, so any group missing from the file stays
        ' blank instead of keeping old values.
        Call Clr_Text(0)

        ' This rewinds a second time, because the count pass left the file at EOF.
        Seek(201, 1)                                'もういちど頭へ
        Do While Not EOF(201)
            buff = LineInput(201)
            ReDim icou(idy)
            Call Line_Analysis_IO(buff, icou, idy)
            keyword = icou(1)                       '文書の種類
            Keyword2 = icou(2)
            ' A 区分番号 record writes fields 3..9 into columns 1..7 of row DataGrid1_Cell_Y, the row
            ' stored by CellEnter; column 0 is not touched. Field 3 also goes to sfu before
            ' Set_Slb_Ele runs.
            If keyword = "区分番号" Then
                DataGridView1.Item(1, DataGrid1_Cell_Y).Value = icou(3)
                DataGridView1.Item(2, DataGrid1_Cell_Y).Value = icou(4)
                DataGridView1.Item(3, DataGrid1_Cell_Y).Value = icou(5)
                DataGridView1.Item(4, DataGrid1_Cell_Y).Value = icou(6)
                DataGridView1.Item(5, DataGrid1_Cell_Y).Value = icou(7)
                DataGridView1.Item(6, DataGrid1_Cell_Y).Value = icou(8)
                DataGridView1.Item(7, DataGrid1_Cell_Y).Value = icou(9)
                sfu.Text = icou(3)
                Call Set_Slb_Ele() '配置データ・図面値作成
            ElseIf keyword = "ｽﾗﾌﾞ配置" Then
                GoTo study_section
            ElseIf keyword = "梁配置" Then
                GoTo hari_section
            ElseIf keyword = "補強筋" Then

                GoTo hoky_section
            ElseIf keyword = "小口型枠" Then

                GoTo koky_section
            ElseIf keyword = "受筋" Then
                GoTo ukei_section
            End If
            ' Lines with any other keyword go straight to the next line. Each labelled section
            ' ends with GoTo next_icou, except ukei_section, which falls through to the label.
            GoTo next_icou                          '次の行へ
study_section:
            ' In these records, field 1 is the record kind, so the values start at field 2.
            Combo_calc.Text = icou(2)
            slv.Text = icou(3)
            cig.Text = icou(4)
            xnm1.Text = icou(5)
            xnm2.Text = icou(6)
            ynm1.Text = icou(7)
            ynm2.Text = icou(8)
            spnx.Text = icou(9)
            spny.Text = icou(10)
            uchx.Text = icou(11)
            uchy.Text = icou(12)
            ' Set_Cig_Ele runs only after all the slab layout boxes above are filled.
            Call Set_Cig_Ele() '小梁配置データ・図面値作成
            GoTo next_icou                          '次の行へ
hari_section:
            gfu_L.Text = icou(2)
            gbb_L.Text = icou(3)
            gyo_L.Text = icou(4)
            tei_Lu.Text = icou(5)
            tei_Ld.Text = icou(6)
            gfu_R.Text = icou(7)
            gbb_R.Text = icou(8)
            gyo_R.Text = icou(9)
            tei_Ru.Text = icou(10)
            tei_Rd.Text = icou(11)
            gfu_U.Text = icou(12)
            gbb_U.Text = icou(13)
            gyo_U.Text = icou(14)
            tei_Uu.Text = icou(15)
            tei_Ud.Text = icou(16)
            gfu_D.Text = icou(17)
            gbb_D.Text = icou(18)
            gyo_D.Text = icou(19)
            tei_Du.Text = icou(20)
            tei_Dd.Text = icou(21)
            GoTo next_icou                          '次の行へ
hoky_section:
            hxn1.Text = icou(2)
            hxk1.Text = icou(3)
            hxti1.Text = icou(4)
            hxtj1.Text = icou(5)
            hxn2.Text = icou(6)
            hxk2.Text = icou(7)
            hxti2.Text = icou(8)
            hxtj2.Text = icou(9)
            hyn1.Text = icou(10)
            hyk1.Text = icou(11)
            hyti1.Text = icou(12)
            hytj1.Text = icou(13)
            hyn2.Text = icou(14)
            hyk2.Text = icou(15)
            hyti2.Text = icou(16)
            hytj2.Text = icou(17)
            GoTo next_icou                          '次の行へ
koky_section:
            Combo_wakL.Text = icou(2)
            Combo_wakR.Text = icou(3)
            Combo_wakU.Text = icou(4)
            Combo_wakD.Text = icou(5)
            GoTo next_icou                          '次の行へ
ukei_section:
            Combo_ukeX.Text = icou(2)
            Combo_ukeY.Text = icou(3)
next_icou:
        Loop
        FileClose(201)
        ' The calculation runs once, after the file is closed and every record has been applied.
        Call Calc_Keisan()
    End Sub
    '行削除
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim msg As String
        ' The uncommitted new row cannot be removed, so it is refused just like having no
        ' selection.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)  ' 情報メッセージ
            Exit Sub
        End If
        msg = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & _
              Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
        smsg = "< " & msg & " >を切取ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)  ' 削除可否処理
        ' Only Yes removes the row. Put_Data still runs after No or Cancel.
        If ans = MsgBoxResult.Yes Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
        ElseIf ans = MsgBoxResult.No Then
        End If
        Call Put_Data()
    End Sub
#End Region
    ''' <summary>
    ''' Saves the cell position and the key as they were before editing. CellEndEdit compares
    ''' against check_Top_no to find a changed key, and paste writes into DataGrid1_Cell_Y.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        check_Top_no = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            ' A blank key clears with "0" and the new row clears with "1". A new row with a blank
            ' key gets both calls, in that order.
            Call Clr_Text("0")
        End If
        If DataGridView1.CurrentRow.IsNewRow = True Then
            Call Clr_Text("1")
        End If

        Select Case DataGrid1_Cell_X
            Case 0, 5
                ' Columns 0 and 5 turn the IME off. Case Else leaves the grid's current ImeMode
                ' unchanged.
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Off
            Case Else
        End Select

        Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(Trim(Top_select)) > 0 Then
            ' Data for the row's key is loaded only when the key is not blank.
            Call Manual_Kutai_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")
        End If
        '項目名用リスト作成

        If DataGridView1.CurrentCellAddress.X = 1 Then
            ' master_Position is "1-" followed by the column index; it is set for columns 1, 3, 4
            ' and 6 before Set_List_master builds the list.
            master_Position = "1-1"
            Call Set_List_master()
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then
            master_Position = "1-6"
            Call Set_List_master()
        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then
            master_Position = "1-3"
            Call Set_List_master()
        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then
            master_Position = "1-4"
            Call Set_List_master()
        End If

        ' On entering column 4, a blank value is filled from column 3 and saved. For example,
        ' column 3 "D13" with column 4 empty makes column 4 "D13".
        If DataGridView1.CurrentCellAddress.X = 4 Then
            If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()
                End If
            End If
        End If
    End Sub
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click
        Dim wrow As DataGridViewRow
        Dim ii As Integer
        ' Setting CurrentCell for each selected row raises CellEnter, so DataGrid1_Cell_X/Y and
        ' check_Top_no follow each row as it is toggled.
        For Each wrow In DataGridView1.SelectedRows
            DataGridView1.CurrentCell = DataGridView1.Item(0, wrow.Index)

            ' Rows whose column 2 is blank are left unchanged and are not saved.
            If Len(Trim(DataGridView1.Item(2, wrow.Index).Value)) > 0 Then
                ' Removing the "×" turns the row back on: "×S1" becomes "S1", and a lone "×"
                ' becomes "". The colours go back to the same scheme CellEndEdit uses for active
                ' rows.
                If Mid(DataGridView1.Item(2, wrow.Index).Value, 1, 1) = "×" Then
                    If Len(Trim(DataGridView1.Item(2, wrow.Index).Value)) > 1 Then
                        DataGridView1.Item(2, wrow.Index).Value = Mid(DataGridView1.Item(2, wrow.Index).Value, 2)

                    Else
                        DataGridView1.Item(2, wrow.Index).Value = ""
                    End If
                    ' Grid1_Col_n is used as the last column index inclusive, so the loop covers
                    ' columns 0..Grid1_Col_n.
                    For ii = 0 To Grid1_Col_n
                        If ii = 0 Then
                            DataGridView1.Item(ii, wrow.Index).Style.BackColor = Color.LightGreen
                        ElseIf ii = 1 Then
                            DataGridView1.Item(ii, wrow.Index).Style.BackColor = Color.LightYellow
                        ElseIf ii = 5 Then
                            DataGridView1.Item(ii, wrow.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1.Item(ii, wrow.Index).Style.BackColor = Color.White
                        End If
                    Next ii
                Else
                    ' Adding the "×" marks the row as off, and every cell turns light gray.
                    DataGridView1.Item(2, wrow.Index).Value = "×" & DataGridView1.Item(2, wrow.Index).Value
                    For ii = 0 To Grid1_Col_n
                        DataGridView1.Item(ii, wrow.Index).Style.BackColor = Color.LightGray
                    Next ii
                End If
                ' Each toggled row is saved separately.
                Call Put_Data()
            End If
        Next wrow
    End Sub


    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' When Edit_On_New_Row returns True, none of the checks or colouring below run for this
        ' edit.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim ctrlchk As Short
        ' The branch uses CurrentCellAddress, not e.ColumnIndex, so it relies on the current cell
        ' still being the edited one.
        If DataGridView1.CurrentCellAddress.X = 0 Then
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                check_Top_no = ""
                Exit Sub
            End If
            ' A key that was present when the cell was entered cannot be changed. The old value
            ' from check_Top_no is put back, and Put_Data is skipped.
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Trim(check_Top_no) <> Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If
            End If

            ' Every other row, including the new row, is compared after trimming. On a match, the
            ' key is blanked, the text boxes are cleared and the scan stops, but colouring and
            ' Put_Data below still run.
            For ctrlchk = 0 To DataGridView1.RowCount - 1
                If ctrlchk <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1.Item(0, ctrlchk).Value) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Call Clr_Text(0)
                        Exit For
                    End If
                End If
            Next ctrlchk
        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then
            ' Editing column 1 copies it to sfu and rebuilds both the slab and the small-beam
            ' layout values.
            sfu.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
            Call Set_Slb_Ele() '配置データ・図面値作成
            Call Set_Cig_Ele() '小梁配置データ・図面値作成
        End If

        ' Row colours are recomputed after every edit from the "×" prefix in column 2. The row is
        ' gray when the prefix is present; otherwise the cells are white with columns 0, 1 and 5
        ' highlighted.
        If Mid(DataGridView1.Item(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For ctrlchk = 0 To Grid1_Col_n
                DataGridView1.Item(ctrlchk, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
            Next ctrlchk
        Else
            For ctrlchk = 0 To Grid1_Col_n
                DataGridView1.Item(ctrlchk, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White
            Next ctrlchk
            DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan
        End If
        ' Every edit that reaches this point is saved, including one where a duplicate key was
        ' just blanked.
        Call Put_Data()
    End Sub
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only row header cells have ColumnIndex -1. Data cells and the top-left header are left
        ' to default painting.
        If e.ColumnIndex >= 0 Then
            Return
        End If

        If e.RowIndex < 0 Then
            Return
        End If

        ' The whole header cell is painted first so that the number is drawn over its normal
        ' background.
        e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
        Dim rect As Rectangle = e.CellBounds
        ' Shrinking by 2 pixels on each side keeps the right-aligned number off the cell border.
        rect.Inflate(-2, -2)
        ' The number shown is the index plus one, so row 0 shows "1".
        TextRenderer.DrawText(e.Graphics, _
            (e.RowIndex + 1).ToString(), _
            e.CellStyle.Font, _
            rect, e.CellStyle.ForeColor, _
            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

        ' Handled = True stops the grid from painting the header again over the number.
        e.Handled = True
    End Sub
End Class
