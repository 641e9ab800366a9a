' Builds and deletes a list of estimate output and temporary files for the chosen work category,
' sets the version and date print options, and adds new work types. Set_List_Del_kbn fills
' List_Del_kek with existing file paths between a header row and a summary row. Both of those rows
' start with ★, and Button_Del_kek_Click relies on that prefix to skip them and delete only the
' path rows. File paths and loop bounds come from shared module fields (Data_Dir, Add_kbn_n,
' mas_Koj_syu_n and the name arrays). Button_kousyu_Click writes a placeholder sort file for a new
' work type and then rebuilds ListBox1 in master work-type order.
Option Explicit On

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '--- 現在指定されている工事区分に該当する削除対象ファイル一覧を List_Del_kek にセットする
    Private Sub Set_List_Del_kbn(ByVal In_nam As String)

        ' Len counts spaces here, so a name of only blanks still produces the "selected" message,
        ' while the underscore test further down trims first.
        If Len(In_nam) <= 0 Then
            Label_mes.Text = "※特記なき工事区分が選択されました"
        Else
            Label_mes.Text = "※" & In_nam & " が選択されました"
        End If

        List_Del_kek.Items.Clear()

        Dim fa As String = ""
        ' Files are looked up in two folders under Data_Dir: Temp and Output.
        Dim dir_Tmp As String = Es_Pro_2017.Module_Sharing_Element_Add.Data_Dir & "\Temp\"    'ﾃﾝﾎﾟﾗﾘﾌｧｲﾙdir
        Dim dir_Out As String = Es_Pro_2017.Module_Sharing_Element_Add.Data_Dir & "\Output\"    '出力dir
        Dim Koj_Kbn_nam As String = In_nam    '工事区分名XXX

        Dim Koj_Kbn_file As String = ""
        ' Only a non-blank name gets an underscore separator, so category "A" gives "A_総合まとめ.txt"
        ' and an empty category gives the bare "総合まとめ.txt".
        If Len(Trim(Koj_Kbn_nam)) <= 0 Then
        Else
            Koj_Kbn_nam = Koj_Kbn_nam & "_"
        End If

        Dim i As Integer = 0
        Dim j As Integer = 0
        ' delcou counts the files actually found, and it decides both the summary text and whether
        ' the delete button is enabled.
        Dim delcou As Integer = 0

        ' Setting SelectedIndex to the index Add returns keeps the newest row selected and
        ' scrolled into view; the ★ prefix marks this row as not a file.
        List_Del_kek.SelectedIndex = List_Del_kek.Items.Add("★★★ 以下のファイルが削除されます。個別の指定はできません ★★★")

        fa = dir_Out & Koj_Kbn_nam & "総合まとめ.txt"            '
        ' Dir returns an empty string when nothing matches, so a non-empty result means the file
        ' exists and is added to the list.
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        '------RC
        fa = dir_Tmp & "RC一連_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "RC個別_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "ＲＣ_手拾_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "ＲＣ_手拾_目次.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        ' The check sheet totals put the category after the fixed text, so category "A" gives
        ' "RCﾁｪｯｸｼｰﾄ集計_A_.dat" and an empty category gives "RCﾁｪｯｸｼｰﾄ集計_.dat".
        fa = dir_Tmp & "RCﾁｪｯｸｼｰﾄ集計_" & Koj_Kbn_nam & ".dat"
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        '------Ｓ
        fa = dir_Tmp & "S一連_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "S個別_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "鉄骨_手拾_明細.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & Koj_Kbn_nam & "鉄骨_手拾_目次.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Tmp & "Sﾁｪｯｸｼｰﾄ集計_" & Koj_Kbn_nam & ".dat"
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        ''----建具
        fa = dir_Tmp & "建具ﾁｪｯｸｼｰﾄ_" & Koj_Kbn_nam & ".dat"
        If Len(Dir(fa)) > 0 Then                             'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        '----追加工事
        For i = 0 To Es_Pro_2017.Module_Sharing_Addition.Add_kbn_n      '追加工事個数
            Koj_Kbn_file = Es_Pro_2017.Module_Sharing_Addition.Add_kbn_nam(i)
            fa = dir_Out & Koj_Kbn_nam & Koj_Kbn_file & "_積算書.txt"
            If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
        Next

        fa = dir_Out & Koj_Kbn_nam & "建具変数リスト.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        fa = dir_Out & Koj_Kbn_nam & "複合リスト.txt"            '
        If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
            delcou = delcou + 1
        End If
        For j = 0 To Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_n
            Koj_Kbn_file = Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_nam(j)
            ' With category "A" and work type "X" this checks Temp\A_X_Sort.dat.
            fa = dir_Tmp & Koj_Kbn_nam & Koj_Kbn_file & "_Sort.dat"     '追加工事用
            If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
        Next
        ' For each addition category, every work type's sort file is checked, followed by five
        ' summary files. With Add_kbn_n = 1 and mas_Koj_syu_n = 2 that is 2 × 3 sort-file checks
        ' plus 2 × 5 others.
        For i = 0 To Es_Pro_2017.Module_Sharing_Addition.Add_kbn_n      '追加工事個数
            Dim ADD_Koj_Kbn_nam As String = Es_Pro_2017.Module_Sharing_Addition.Add_kbn_nam(i)
            For j = 0 To Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_n                    '工種数
                Dim Koj_Kbn_nam2 As String = Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_nam(j)

                fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_" & Koj_Kbn_nam2 & "_Sort.dat"
                If Len(Dir(fa)) > 0 Then                                 'フォルダ存在チェック
                    List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                    delcou = delcou + 1
                End If
            Next
            ''----追加工事用 工種集計表.TXT
            fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_工種集計表.txt"   '
            If Len(Dir(fa)) > 0 Then                            'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
            '----------部位集計表.TXT
            fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_部位集計表.txt"   '
            If Len(Dir(fa)) > 0 Then                            'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
            '----------目次.TXT
            fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_目次.txt"    '
            If Len(Dir(fa)) > 0 Then                            'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
            '----------明細.TXT
            fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_明細.txt"   '
            If Len(Dir(fa)) > 0 Then                            'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
            '----err
            fa = dir_Tmp & Koj_Kbn_nam & ADD_Koj_Kbn_nam & "_err.dat"    '
            If Len(Dir(fa)) > 0 Then                            'フォルダ存在チェック
                List_Del_kek.SelectedIndex = List_Del_kek.Items.Add(fa)
                delcou = delcou + 1
            End If
        Next

        If delcou = 0 Then
            ' The summary row also starts with ★, so the delete handler never treats it as a path.
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add("★★★ 削除対象のファイルは見つかりません。")
        Else
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add("★★★ " & delcou & "個のファイルが削除されます。")
        End If
        List_Del_kek.Refresh()
        ' The button is enabled only when at least one real file was listed.
        If delcou > 0 Then
            Button_Del_kek.Enabled = True
        Else
            Button_Del_kek.Enabled = False
        End If
    End Sub

    Private Sub Button_Del_kek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Del_kek.Click
        Dim i As Int16
        Dim hancha_flg As Boolean = False

        ' smsg, ans and Taitol are form-level fields shared by all handlers. Yes continues, while
        ' No and Cancel both stop with the same message.
        smsg = "<削除を実行します。よろしいですか？（復活はできません）"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then          '(y)
        ElseIf ans = MsgBoxResult.No Then       '(n)
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '---------リストの選択チェック（削除する件数０でないか）
        Dim li_cou As Integer = -1
        For i = 0 To List_Del_kek.Items.Count - 1
            ' List items are Objects passed straight to Strings.Left and Trim, which relies on
            ' implicit conversion to String.
            If Strings.Left(List_Del_kek.Items(i), 1) <> "★" Then
                li_cou = li_cou + 1
            End If
        Next
        If li_cou < 0 Then
            ans = MessageBox.Show(smsg, "削除件数ｾﾞﾛ　処理中止", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '---
        Dim fa As String = ""
        hancha_flg = False
        ' Each file's existence is checked again just before Kill, so a file removed since the
        ' list was built is skipped without error.
        For i = 0 To List_Del_kek.Items.Count - 1
            If Strings.Left(List_Del_kek.Items(i), 1) <> "★" Then
                fa = Trim(List_Del_kek.Items(i))
                If Len(Dir(fa)) > 0 Then                    'フォルダ存在チェック
                    Kill(fa)                                '個別Temp削除
                    ' The row is blanked and the list refreshed after each delete so progress
                    ' shows while the loop runs.
                    List_Del_kek.Items.Item(i) = ""
                    List_Del_kek.Refresh()
                    hancha_flg = True
                End If
            End If
        Next
        ' The list is replaced by the completion message only if at least one file was deleted.
        ' The button is disabled in every case, so Set_List_Del_kbn must run again before another
        ' delete.
        If hancha_flg = True Then
            List_Del_kek.Items.Clear()
            List_Del_kek.SelectedIndex = List_Del_kek.Items.Add("★★★ 指定ファイルを削除しました ★★★")
        End If
        Button_Del_kek.Enabled = False

    End Sub

    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        If RadioButton11.Checked = True Then
            RadioButton11.BackColor = Color.Cyan
            ' Only the checked state sets the flag here. When this button is unchecked,
            ' RadioButton12's handler decides the value.
            Es_Pro_2017.Module_Calc_Output_Add.version_Date_Print_Flg = True

        Else
            RadioButton11.BackColor = Color.Transparent
        End If

    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        If RadioButton12.Checked = True Then
            RadioButton12.BackColor = Color.Cyan
            ' Checking this button turns the flag off and unchecking it turns the flag on, so
            ' selecting RadioButton11 leaves the flag True whichever handler runs last.
            Es_Pro_2017.Module_Calc_Output_Add.version_Date_Print_Flg = False
        Else
            RadioButton12.BackColor = Color.Transparent
            Es_Pro_2017.Module_Calc_Output_Add.version_Date_Print_Flg = True
        End If

    End Sub

    Private Sub Out_d_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles out_d.TextChanged
        ' The shared print name is updated on every text change, so it always matches the box.
        Es_Pro_2017.Module_Calc_Output_Add.Date_Print_nam = out_d.Text

    End Sub

    'Button_kousyu
    Private Sub Button_kousyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_kousyu.Click
        Dim kousyu1 As String = Trim(ComboBox_kousyu.Text)      'コンボボックスから取得した工種

        If Len(kousyu1) <= 0 Then
            smsg = "<工種が指定されていません。処理中止>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' A work type counts as a duplicate whether it is stored bare or with the ★ marker
            ' that this handler gives new entries.
            If kousyu1 = Trim(ListBox1.Items(i)) OrElse "★" & kousyu1 = Trim(ListBox1.Items(i)) Then
                smsg = "<指定された工種は既に存在します。処理中止>"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ComboBox_kousyu.Text = ""
                Exit Sub
            End If
        Next

        smsg = "<" & kousyu1 & ">を追加します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then          '(y)
        ElseIf ans = MsgBoxResult.No Then       '(n)
            smsg = "<処理中止>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Exit Sub   '(Cancel) == 中止
        End If

        ' New entries get a ★ prefix so they can be told apart from work types that already
        ' existed.
        ListBox1.Items.Add("★" & kousyu1)

        Dim fa_name As String
        ' Name layout is Temp\ + Koj_Kbn_file + ★ + work type + "_Sort.dat", as the readers build it.
        fa_name = Es_Pro_2017.Module_Sharing_Element_Add.Data_Dir & "\Temp\" & Es_Pro_2017.Module_Calc_Output_Add.Koj_Kbn_file & "★" & kousyu1 & "_Sort.dat"   'sort後Temp.dat  RC鉄骨対応
        ' File number 101 opened in Output mode creates the file or overwrites it, then receives
        ' one pipe-separated placeholder record.
        FileOpen(101, fa_name, OpenMode.Output)
        Dim dmy As String = "新規追加||||||ﾀﾞﾐｰ|"
        PrintLine(101, dmy)
        FileClose(101)

        ' Add_kousyu has one slot per master work type, indexes 0 to mas_Koj_syu_n.
        Dim Add_kousyu(Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_n) As String     'add 工種名
        Dim Add_kousyu_siji As Integer = 0
        Dim Add_kousyu_cou As Integer = 0
        Dim kousyu_cou As Integer = Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_n

        ' This rebuilds the list in master order. For each master work type, it finds the first
        ' list entry whose name matches once a leading ★ is removed, and keeps that entry's
        ' original text. With master [X, Y, Z] and list [Z, ★X], the result is [★X, Z]. Entries
        ' whose name is not in the master array are left out.
        For i = 0 To kousyu_cou           '指定数分繰り返し
            For Add_kousyu_siji = 0 To ListBox1.Items.Count - 1
                Dim kousyu_nam2 As String = Trim(ListBox1.Items(Add_kousyu_siji))
                Dim ip As Integer = InStr(1, kousyu_nam2, "★", CompareMethod.Binary)
                If ip = 1 Then kousyu_nam2 = Mid(kousyu_nam2, 2)
                If Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_nam(i) = kousyu_nam2 Then
                    ' There is at most one entry per master index, so Add_kousyu_cou never goes
                    ' past mas_Koj_syu_n + 1.
                    Add_kousyu(Add_kousyu_cou) = Trim(ListBox1.Items(Add_kousyu_siji))
                    Add_kousyu_cou = Add_kousyu_cou + 1
                    Exit For
                End If
            Next
        Next
        '
        ListBox1.Items.Clear()
        For i = 0 To Es_Pro_2017.Module_Sharing_Addition.mas_Koj_syu_n
            ' Unfilled slots are Nothing, and Trim turns those into an empty string, so they are
            ' skipped.
            If Len(Trim(Add_kousyu(i))) > 0 Then
                ListBox1.Items.Add(Add_kousyu(i))
            End If
        Next

        smsg = "<指定された工種を追加しました>"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The combo box is cleared so the next work type can be typed in fresh.
        ComboBox_kousyu.Text = ""

    End Sub


End Class
