' Moves each selected row of DataGridView101 down one place when the down button is clicked, and
' keeps those rows selected. It stops with a message box if no row is selected or if the last row
' is selected. Otherwise it copies cell values bottom-up into two buffers, one for selected rows
' and one for the rest. It then rewrites the grid bottom-up, filling a row from the selected
' buffer wherever the row above it is selected, and finally calls Put_data.
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    Private Sub Button_dn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_dn.Click

        Dim r As Integer = 0
        Dim sel_num As Integer = 0
        Dim nrow_max = DataGridView101.RowCount - 1
        Dim selcopy(Grid101_Col_n, sel_num) As String

        ' One less than the selected count, so -1 means no selection; it also sets the upper bound
        ' of selcopy.
        sel_num = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1

        If sel_num < 0 Then
            '移動行をセットしていない場合

            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub

        End If

        ' Only the last row is ever checked: the first pass handles it and the next pass exits.
        For r = nrow_max To 0 Step -1

            ' 一番下を選択された場合
            If r = nrow_max Then
                If DataGridView101.Rows(r).Selected = True Then

                    smsg = "<これより下には移動できません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub

                End If
            Else
                Exit For
            End If

        Next

        ' The earlier declaration ran before the selection count was known.
        ReDim selcopy(Grid101_Col_n, sel_num)
        Dim copy_temp(Grid101_Col_n, DataGridView101.RowCount) As String
        Dim top_row = -1  '移動行の一番上
        Dim copy_s = 0 ' コピー用の配列　行インデックス
        Dim copy_t = 0 ' 移動行の下にある行を一段上の移動先にコピー  行インデックス

        ' Both buffers fill bottom-to-top, the same order the rewrite loop reads them back.
        For row = nrow_max To 0 Step -1

            If (DataGridView101.Rows(row).Selected = True) Then
                If top_row < 0 Then top_row = row 'top 行番号
                For col = 0 To Grid101_Col_n
                    selcopy(col, copy_s) = DataGridView101(col, row).Value
                Next
                copy_s = copy_s + 1
            Else
                '移動行の下にある行を一段上の移動先にコピー
                For col = 0 To Grid101_Col_n
                    copy_temp(col, copy_t) = DataGridView101(col, row).Value
                Next
                copy_t = copy_t + 1

            End If

        Next


        ' 元の行を上へシフト
        copy_s = 0
        copy_t = 0


        ' Going bottom-up means a row's selection change only matters to the row below, which is
        ' already written. With rows 2 and 3 selected out of 0..4, the result is 0,1,4,2,3 with
        ' rows 3 and 4 selected.
        For row = nrow_max To 0 Step -1
            Dim col As Integer

            '移動先に選択行を移動
            If row > 0 AndAlso DataGridView101.Rows(row - 1).Selected = True Then
                ' With rows 0..4 and row 2 selected, row 3 gets old row 2 and row 2 then gets
                ' old row 3 from the shift below: 0,1,3,2,4.
                For col = 0 To Grid101_Col_n
                    DataGridView101(col, row).Value = selcopy(col, copy_s)
                    DataGridView101.Rows(row).Selected = True
                Next
                copy_s = copy_s + 1
            Else
                '移動先に選択行の下の行を１段上にシフト
                For col = 0 To Grid101_Col_n
                    DataGridView101(col, row).Value = copy_temp(col, copy_t)
                    DataGridView101.Rows(row).Selected = False
                Next
                copy_t = copy_t + 1
            End If
        Next


        Put_data() ' 一覧表示へ

    End Sub

End Class
