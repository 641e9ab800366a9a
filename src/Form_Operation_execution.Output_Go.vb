' Runs the output the user picked on this form, where eleven checkboxes choose reports and three
' radio buttons choose screen, printer or CSV. The click handler copies the checkbox states into
' the shared Check_box_p array. It requires at least one ticked box and a Yes confirmation, builds
' the summary when box 0 is ticked, and then sets the Koj_Kbn_file prefix before calling the
' chosen output. OutScreen uses that prefix to find each report text file under Data_Dir\Output
' and opens it in the external editor named by textEditer. The checkboxes are cleared only when
' the handler reaches its end, so any early exit leaves them ticked.
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '----------------------------------
    ' 実行ボタン処理
    '----------------------------------
    Private Sub Button_OutputGo_Click(sender As Object, e As EventArgs) Handles Button_OutputGo.Click
        Dim i As Short
        Dim Check_Flg As Boolean = False

        ' ReDim without Preserve makes 11 elements that are all False, so only boxes ticked now
        ' are marked and nothing carries over from an earlier run.
        ReDim Check_box_p(10)

        If CheckBox_p0.Checked Then Check_box_p(0) = True
        If CheckBox_p1.Checked Then Check_box_p(1) = True
        If CheckBox_p2.Checked Then Check_box_p(2) = True
        If CheckBox_p3.Checked Then Check_box_p(3) = True
        If CheckBox_p4.Checked Then Check_box_p(4) = True
        If CheckBox_p5.Checked Then Check_box_p(5) = True
        If CheckBox_p6.Checked Then Check_box_p(6) = True
        If CheckBox_p7.Checked Then Check_box_p(7) = True
        If CheckBox_p8.Checked Then Check_box_p(8) = True
        If CheckBox_p9.Checked Then Check_box_p(9) = True
        If CheckBox_p10.Checked Then Check_box_p(10) = True

        '-----------------------------------------------------
        For i = 0 To Check_box_n(1)
            ' Only the flag matters, so the scan stops at the first ticked entry among indices 0
            ' through Check_box_n(1).
            If Check_box_p(i) = True Then
                Check_Flg = True
                Exit For
            End If
        Next i
        If Check_Flg = False Then
            smsg = "出力☑指定されたものがありません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '-----------------------------------------------------
        smsg = "<指定された出力を実行します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Yes falls through to the output steps, while No, Cancel and closing the box all abort
        ' with the same message.
        If ans = MsgBoxResult.Yes Then
        ElseIf ans = MsgBoxResult.No Then
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Check_box_p(0) = True Then
            '総合まとめ出力
            Make_Sougou_matome()
        End If

        ' The prefix is reset on every run so that an emptied combo box removes it; combo text "A
        ' " gives "A_", and files such as "A_総合まとめ.txt" are then opened.
        Koj_Kbn_file = ""
        If Len(Trim(ComboBox_MatomeKoj.Text)) > 0 Then
            Koj_Kbn_file = Trim(ComboBox_MatomeKoj.Text) + "_"
        End If

        If RadioButton_OutScreen.Checked = True Then
            ' Dir returns an empty string when the editor path matches no normal file, so the run
            ' stops before any file is opened and the boxes stay ticked.
            If Not Len(Dir(textEditer, FileAttribute.Normal)) > 0 Then
                smsg = "指定されたｴﾃﾞｨﾀｰが見あたりません<" + textEditer + ">"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            OutScreen()

        ElseIf RadioButton_OutPrinter.Checked = True Then
            ' Counters and flags shared with the printing code are reset here so that each job
            ' starts from zero.
            Printer_Flg = True
            Printer_kbn_Count = 0
            second_Flg = False

            ' Val reads only the leading number, so "12a" starts numbering at 12 and non-numeric
            ' text starts it at 0.
            Numbering_No = Val(Numbering_topNo.Text)
            Numbering_fs_Flg = True
            Numbering_hyousi_Flg = False

            PrintPreviewDialog1.Document = PrintDocument1

            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                ' Printing starts only if the user confirms the printer dialog; cancelling still
                ' falls through to the checkbox reset.
                PrintDocument1.Print()
            End If

        ElseIf RadioButton_OutCsv.Checked Then
            OutCsv()
        End If

        CheckBox_p0.Checked = False
        ' Setting BackColor to Nothing assigns Color.Empty, which returns each box to its default
        ' colour.
        CheckBox_p0.BackColor = Nothing
        CheckBox_p1.Checked = False
        CheckBox_p1.BackColor = Nothing
        CheckBox_p2.Checked = False
        CheckBox_p2.BackColor = Nothing
        CheckBox_p3.Checked = False
        CheckBox_p3.BackColor = Nothing
        CheckBox_p4.Checked = False
        CheckBox_p4.BackColor = Nothing
        CheckBox_p5.Checked = False
        CheckBox_p5.BackColor = Nothing
        CheckBox_p6.Checked = False
        CheckBox_p6.BackColor = Nothing
        CheckBox_p7.Checked = False
        CheckBox_p7.BackColor = Nothing
        CheckBox_p8.Checked = False
        CheckBox_p8.BackColor = Nothing
        CheckBox_p9.Checked = False
        CheckBox_p9.BackColor = Nothing
        CheckBox_p10.Checked = False
        CheckBox_p10.BackColor = Nothing

        CheckBox_AllOutput.Checked = False
        CheckBox_AllOutput.BackColor = Nothing
    End Sub

    '--------------------------------------------------
    ' <選択項目をスクリーン出力>
    '--------------------------------------------------
    Private Sub OutScreen()
        Dim i As Integer
        Dim strPath As String


        ' The array is rebuilt from the checkboxes rather than taken from the caller, so the files
        ' opened match the boxes ticked at this moment.
        ReDim Check_box_p(10)

        If CheckBox_p0.Checked Then Check_box_p(0) = True
        If CheckBox_p1.Checked Then Check_box_p(1) = True
        If CheckBox_p2.Checked Then Check_box_p(2) = True
        If CheckBox_p3.Checked Then Check_box_p(3) = True
        If CheckBox_p4.Checked Then Check_box_p(4) = True
        If CheckBox_p5.Checked Then Check_box_p(5) = True
        If CheckBox_p6.Checked Then Check_box_p(6) = True
        If CheckBox_p7.Checked Then Check_box_p(7) = True
        If CheckBox_p8.Checked Then Check_box_p(8) = True
        If CheckBox_p9.Checked Then Check_box_p(9) = True
        If CheckBox_p10.Checked Then Check_box_p(10) = True

        For i = 0 To Check_box_n(1)
            If Check_box_p(i) = True Then
                Select Case i
                    Case 0
                        strPath = Data_Dir + "\Output\" + Koj_Kbn_file + "総合まとめ.txt"

                    Case 9
                        strPath = Data_Dir + "\Output\" + Koj_Kbn_file + "建具変数リスト.txt"

                    Case 10
                        strPath = Data_Dir + "\Output\" + Koj_Kbn_file + "複合リスト.txt"

                    Case Else
                        ' Indices 1 to 8 map one place lower into Add_kbn_nam, so box 3 opens the
                        ' name from Add_kbn_nam(2) followed by "_積算書.txt".
                        strPath = Data_Dir + "\Output\" + Koj_Kbn_file + Add_kbn_nam(i - 1) + "_積算書.txt"

                End Select

                ' Files that are missing or empty are skipped without any message.
                If Len(Dir(strPath, FileAttribute.Normal)) > 0 Then
                    If FileLen(strPath) > 0 Then
                        ' Quotes keep a path with spaces as one argument, and style 1 shows the
                        ' editor normally with focus. Shell does not wait, so several files can
                        ' open together.
                        Shell(textEditer + " """ + strPath + """", 1)
                    End If
                End If
            End If
        Next i
    End Sub

End Class

'='== End Of Class ==============================================================
