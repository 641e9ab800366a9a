' Two button handlers recalculate fitting data on this form, and each finishes by calling
' Calc_Keisan. The single-row handler finds the symbol in the current DataGridView1 row within
' Tategu_Kig. It then rebuilds DataGridView2 with four X/Y/A/L parameter rows before calculating.
' The list handler moves through every DataGridView1 row, loading each qualifying row with
' Manual_Naisou_Get before calculating it.
Option Strict OFF
Option Explicit On

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '   建具データーのプロパティーを再計算
    Private Sub Button_Tategu_hen_Click(sender As System.Object, e As System.EventArgs) Handles Button_Tategu_hen.Click

        Dim i As Integer
        Dim j As Integer = -1
        Dim e0 As Boolean = False

        ' The search runs from 0 to Tategu_n inclusive and the first match wins. If no symbol
        ' matches, j stays -1.
        For i = 0 To Tategu_n
            ' For example, a cell holding " D1 " matches Tategu_Kig(3) = "D1", which gives j = 3.
            If Trim$(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value) = Tategu_Kig(i) Then
                j = i
                Exit For
            End If
        Next i

        If j < 0 Then
            smsg = "建具定義に見当たりません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A row count of one or less is treated as having no existing fixed variables.
        If DataGridView2.Rows.Count > 1 Then
            smsg = "既存固定変数は上書きされます。OK？"
        Else
            smsg = "固定変数は新規作成されます。OK？"
        End If
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes continues, and both No and Cancel go to the abort message.
        If ans = MsgBoxResult.Yes Then

            '   パラメータージオメトリーセット
            DataGridView2.Rows.Clear()
            DataGrid2_Cell_X = 0
            DataGrid2_Cell_Y = 0
            Dim k As Short = 0
            ' Rows are added one at a time while k tracks the index. The fourth row, k = 3, gets
            ' "L" and the symbol plus ".L".
            DataGridView2.Rows.Add()
            DataGridView2.Item(0, k).Value = "X"
            DataGridView2.Item(1, k).Value = Tategu_Kig(j) & ".W0"
            DataGridView2.Rows.Add()
            k += 1
            DataGridView2.Item(0, k).Value = "Y"
            DataGridView2.Item(1, k).Value = Tategu_Kig(j) & ".H0"
            DataGridView2.Rows.Add()
            k += 1
            DataGridView2.Item(0, k).Value = "A"
            DataGridView2.Item(1, k).Value = Tategu_Kig(j) & ".A0"
            DataGridView2.Rows.Add()
            k += 1
            DataGridView2.Item(0, k).Value = "L"
            DataGridView2.Item(1, k).Value = Tategu_Kig(j) & ".L"

            ' The four rows exist before the calculation runs.
            Call Calc_Keisan()

        Else
            smsg = "処理中止。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Exit Sub

    End Sub

    '   建具リスト全体を再計算
    Private Sub Button_Tategu_List_Click(sender As System.Object, e As System.EventArgs) Handles Button_Tategu_List.Click

        Dim i As Integer
        Dim e0 As Boolean = False

        If DataGridView1.Rows.Count > 1 Then
            smsg = "拾いデータを一括再計算します。OK？"    '20240920
        Else
            smsg = "データ数がありません。処理中止"     '20240920
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            ' Setting CurrentCell makes each row current before it is loaded and calculated.
            For i = 0 To DataGridView1.Rows.Count - 1      '20240920
                DataGridView1.CurrentCell = DataGridView1.Item(0, i)    '20240920
                e0 = False
                ' A row qualifies when column 0 is not blank and column 1 does not start with "×".
                ' A row with "×D1" is skipped, while a blank column 1 is kept.
                If Len(Trim(DataGridView1.Item(0, i).Value)) > 0 Then
                    e0 = True      '20240920
                    If Len(Trim(DataGridView1.Item(1, i).Value)) > 0 Then
                        If Mid(Trim(DataGridView1.Item(1, i).Value), 1, 1) = "×" Then
                            e0 = False
                        End If
                    End If
                End If


                If e0 = True Then   '20240920
                    ' Earlier row selections are not cleared here, so selections build up across
                    ' the loop.
                    DataGridView1.Rows(i).Selected = True
                    Call Manual_Naisou_Get(Trim(DataGridView1.Item(0, i).Value), "")
                    Call Calc_Keisan()
                End If
            Next i
            smsg = "処理終了。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            smsg = "処理中止。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Exit Sub

    End Sub

End Class
