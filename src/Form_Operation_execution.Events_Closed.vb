Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

#Region "フォームクロース"
    Private Sub Form_Operation_execution_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' A blank or whitespace-only selection skips writing the summary data.
        If (Len(Trim(Me.Label_Select.Text)) > 0) Then Call Put_sougou_matome() 'エリアがあればエリア別総括のマトメデータを書き込み
        ''【印刷条件】の出力
        Dim Dat_f_name As String = Data_Dir & "\Kai_Page.dat" '設定データファイル
        ' Output mode replaces the previous settings file each time the window closes.
        FileOpen(101, Dat_f_name, OpenMode.Output)
        PrintLine(101, "明細|" & CheckBox_Formfeed.Checked)
        PrintLine(101, "総合まとめ|" & CheckBox_Formfeed_p.Checked)
        ' Values follow the label in a fixed order, separated by '|'; Booleans print as True or
        ' False.
        PrintLine(101, "印刷条件|" & CheckBox_Numbering.Checked & "|" & CheckBox_Numbering_hyousi.Checked & "|" & CheckBox_Numbering_fsPage.Checked & "|" & Numbering_topNo.Text & "|" & ComboBox_pageStyle.Text)
        PrintLine(101, "日付印刷|" & RadioButton01.Checked & "|" & RadioButton02.Checked & "|" & out_d.Text & "|" & RadioButton11.Checked & "|" & RadioButton12.Checked)
        FileClose(101)

        'Tempファイルの削除'
        Dim FI As String = Data_Dir & "\Temp\*.tmp"
        ' Kill raises an error when the pattern matches nothing, so Dir checks for a match first.
        If Len(Dir(FI, FileAttribute.Normal)) > 0 Then Kill(FI)
        FI = Data_Dir & "\Temp\*.bak"
        If Len(Dir(FI, FileAttribute.Normal)) > 0 Then Kill(FI)
        Dim di As String = Data_Dir & "\Temp"
        ' A file that cannot be deleted here is left in place, and the data writes still run.
        On Error Resume Next
        For Each FI In My.Computer.FileSystem.GetFiles(di)
            ' Only zero-length files are deleted.
            If Len(Dir(FI, FileAttribute.Normal)) > 0 Then If FileLen(FI) <= 0 Then Kill(FI) '容量なしファイル
        Next
        ' From here an error is reported at er and processing continues with the next step,
        ' so the menus are still re-enabled.
        On Error GoTo er
        Call Put_uchwake_Data() '内訳データの書き込み
        Call Put_keisan_Data() '計算データの書き込
        Call Menu_Rock_Off()
        Exit Sub
er:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Resume Next
    End Sub
#End Region

End Class
