' Handles the context menu of DataGridView101 and recalculates its rows. Copy and delete both fill
' the shared buffer HiroiGrid_Select_y and the count HiroiGrid_Select_n, and paste reads them
' back, so a paste reinserts whichever rows were last copied or deleted. Copy_S_master restores
' missing or empty data files from Master_Dir before they are read. Calc_Keisan_Tekei walks every
' row of DataGridView101 once: it recolours the cells, rewrites weld sizes, fills the unit and
' member weights in columns 9 and 10, collects named variables into dai_Hen_nam/dai_Hen_kek and
' sums a cost total, then calls Put_Data.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

#Region "コピー処理"
    Private Sub 行コピー100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        Dim i As Short
        Dim hj As Short = 0

        Dim Selected_OK As Boolean = False
        ' Copying goes ahead only if at least one selected row has a non-blank cell in columns 0
        ' to Grid101_Col_n; otherwise the previous buffer is kept and a message is shown.
        For Each r As DataGridViewRow In DataGridView101.SelectedRows
            For i = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(i, r.Index).Value)) > 0 Then
                    Selected_OK = True
                    Exit For
                End If
            Next
            If Selected_OK Then
                Exit For
            End If
        Next
        If Selected_OK = False Then
            ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '選択行On_Off型鋼データを取得
        HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The second bound equals the selected count, so the buffer has one spare row beyond the
        ' rows actually filled.
        ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

        For Each r As DataGridViewRow In DataGridView101.SelectedRows
            For i = 0 To Grid101_Col_n
                ' Column 8 holds the variable name, so it is left as the array default and pasted
                ' rows arrive without a name.
                If i <> 8 Then
                    HiroiGrid_Select_y(i, hj) = DataGridView101.Item(i, r.Index).Value '選択行の読込み
                End If
            Next
            hj += 1
        Next
    End Sub

    Private Sub 行貼付け101ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click

        ' A count of zero or less means nothing has been copied or deleted yet.
        If HiroiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            Dim fi As Short
            Dim hi As Short
            Dim nn As Integer = 0
            nn = DataGridView101.CurrentCell.RowIndex
            ' The buffer is read from its last row down while the insert index moves down, so the
            ' order is reversed: with two buffered rows and current row 5, buffer row 1 lands at 5
            ' and buffer row 0 at 6.
            For hi = HiroiGrid_Select_n - 1 To 0 Step -1
                DataGridView101.Rows.Insert(nn)
                For fi = 0 To Grid101_Col_n
                    DataGridView101(fi, nn).Value = HiroiGrid_Select_y(fi, hi)
                Next
                nn = nn + 1
            Next
        End If

        ' Runs whatever the answer was, so the grid is recalculated even when nothing was pasted.
        Calc_Keisan()
    End Sub

    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            '選択行On_Off型鋼データを取得
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' Deleting overwrites the copy buffer with the deleted rows, which lets a following
            ' paste put them back.
            ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)
            Dim i As Integer
            Dim hj As Integer = 0
            On Error Resume Next
            For Each r As DataGridViewRow In DataGridView101.SelectedRows
                For i = 0 To Grid101_Col_n
                    HiroiGrid_Select_y(i, hj) = DataGridView101.Item(i, r.Index).Value  '削除列選択行の読込み
                Next
                hj = hj + 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(r.Index))
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        Calc_Keisan()
    End Sub
#End Region

    Private Sub Copy_S_master()
        Dim Message As String
        Dim smsg As MsgBoxResult
        Dim wfn As String = ""
        Dim sfn As String = ""
        Dim fn As String = ""
        Dim Read_OK As Boolean
        Dim i As Short

        'マスターファイルチェック
        For i = 0 To mas_koz_n + 1
            ' Indexes 0 to mas_koz_n take names from mas_koz_file and one extra pass checks
            ' mas_Ste_Zai.dat; with mas_koz_n = 2 four files are checked.
            Select Case i
                Case 0 To mas_koz_n
                    fn = mas_koz_file(i)
                Case mas_koz_n + 1
                    fn = "mas_Ste_Zai.dat"
                Case Else
                    Exit For
            End Select
            wfn = Master_Dir & "\" & fn
            sfn = Data_Dir & "\" & fn
            Read_OK = False
            ' A copy is needed only when the file in Data_Dir is missing or zero bytes long.
            If Len(Dir(sfn)) <= 0 Then
                Read_OK = True
            ElseIf FileLen(sfn) <= 0 Then
                Read_OK = True
            End If
            If Read_OK = True Then '  Master_Dirにあるとき
                Dim Copy_OK As Boolean = False
                ' The master file is copied only if it exists and is non-empty; otherwise the user
                ' is told and the data file stays as it was.
                If Len(Dir(wfn)) <= 0 Then
                    Copy_OK = True
                ElseIf FileLen(wfn) <= 0 Then
                    Copy_OK = True
                End If
                If Copy_OK = True Then
                    Message = "Master_Dirに<" & fn & ">が見当たりません。"
                    smsg = MessageBox.Show(Message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    FileCopy(wfn, sfn)
                End If
            End If
        Next
    End Sub
    Private Sub Calc_Keisan_Tekei()
        Dim i As Integer
        Dim j As Integer
        Dim rsu As Integer = 0
        Dim j2 As Integer
        Dim kei As Double = 0
        Dim BaiGaku As Integer
        ' The multiplier is read from column 5 of DataGridView1's current row; the warning is only
        ' informational and the calculation continues.
        BaiGaku = Val(DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Value)
        If DataGridView101.RowCount > 1 And BaiGaku = 0 Then
            ans = MessageBox.Show("倍数が <ｾﾞﾛ> です", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        '1ページ目
        dai_Hen_n = 3 '1ページ目の代入変数データ数
        ' The fixed variables IL and CL are the edge and centre lengths divided by 1000 and
        ' trimmed to three places; after this block rsu is 3 and dai_Hen_n is 4, so new names go
        ' in at rsu while the arrays keep one slot more.
        rsu = 0 '代入変数
        ReDim dai_Hen_nam(dai_Hen_n)
        ReDim dai_Hen_kek(dai_Hen_n)
        '1ページ目代入変数
        dai_Hen_nam(rsu) = "IL"
        dai_Hen_kek(rsu) = Trim_Keta(Val(Edge_il.Text) / 1000, 3)
        rsu = rsu + 1
        dai_Hen_nam(rsu) = "CL"
        dai_Hen_kek(rsu) = Trim_Keta(Val(Center_l.Text) / 1000, 3)
        rsu = rsu + 1
        dai_Hen_nam(rsu) = "L"
        dai_Hen_kek(rsu) = dai_Hen_kek(0) + dai_Hen_kek(1) + dai_Hen_kek(2)
        rsu = rsu + 1
        dai_Hen_n = dai_Hen_n + 1

        '使用する式変数を全てピックアップする 1値しかないものは最初に与え式中の記号を数字に置き換える
        For i = 0 To DataGridView101.RowCount - 1
            ' Column 13 collects row messages, so it is cleared before each row is checked again.
            DataGridView101(13, i).Value = ""
            '表示セルをクリア(背景色の変更等)
            For j = 0 To Grid101_Col_n
                DataGridView101(j, i).Style.BackColor = Color.White
            Next
            '計算結果のセル
            DataGridView101(1, i).Style.BackColor = Color.LightGreen
            '代入変数名
            DataGridView101(2, i).Style.BackColor = Color.LightCyan
            DataGridView101(8, i).Style.BackColor = Color.LightCyan
            '溶接記号
            DataGridView101(6, i).Style.BackColor = Color.LightYellow
            '単位重量
            DataGridView101(9, i).Style.BackColor = Color.LightYellow
            '部材重量
            DataGridView101(10, i).Style.BackColor = Color.LightYellow

            If Len(Trim(DataGridView101(7, i).Value)) > 0 Then
                ' A leading × marks the row as excluded: its weights are blanked, the row turns
                ' grey and it is skipped for variables and the cost total.
                If Mid(DataGridView101(7, i).Value, 1, 1) = "×" Then
                    DataGridView101(9, i).Value = ""
                    DataGridView101(10, i).Value = ""
                    For j = 0 To Grid101_Col_n
                        DataGridView101(j, i).Style.BackColor = Color.LightGray
                    Next
                    Continue For
                End If
                Dim IsYouSetu As Boolean = False
                ' A row counts as a weld when column 2 or column 4 contains 溶接.
                If InStr(1, DataGridView101(2, i).Value, "溶接") Then
                    IsYouSetu = True
                ElseIf InStr(1, DataGridView101(4, i).Value, "溶接") Then
                    IsYouSetu = True
                End If
                If IsYouSetu Then
                    '溶接記号を計算し長さの記号に変換
                    Dim s2 As String = Trim(DataGridView101(7, i).Value)
                    Dim s3 As String = ""
                    Dim Set_Mae As Boolean = False
                    Dim Set_Ato As Boolean = False
                    Dim KakKi_Maetop As Short = 0, KakKi_Atotop As Short = 0
                    Dim j2s, j2start As Short
                    ' Scans the shape text one character at a time, gathering what lies between (
                    ' and ) into s3 and recording where each bracket sits.
                    For j2 = 1 To Len(s2)
                        Dim change As String = ""
                        change = Mid(s2, j2, 1)
                        If change = "(" Then
                            Set_Mae = True
                            Set_Ato = False
                            s3 = ""
                            KakKi_Maetop = j2
                        ElseIf change = ")" Then
                            Set_Mae = False
                            Set_Ato = True
                            KakKi_Atotop = j2
                        ElseIf Set_Mae Then
                            s3 = s3 & change  '()の間の文字列を抽出
                        End If
                        If Set_Ato Then
                            For j2s = 0 To Yousetu_Kig_n
                                '配列の中に()内の文字列があればこれを出現位置に戻す
                                If InStr(1, s3, Yousetu_Kig_nam(j2s)) Then
                                    j2start = InStr(1, s3, "-")
                                    If j2start > 0 Then
                                        Dim Chk_size_l As String = ""
                                        Dim chk_size_p As String = ""
                                        Dim Chk_size As Double = 0
                                        Dim strdummy As String
                                        Dim strdummy2 As String
                                        strdummy = Mid(s3, 1, j2start - 1)
                                        strdummy2 = Mid(s3, j2start + 1)
                                        Calc_you_kei(strdummy, strdummy2, Chk_size, chk_size_p, Chk_size_l)
                                        If Len(Trim(Chk_size_l)) > 0 Then
                                            ans = MessageBox.Show(Chk_size_l, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Else
                                            ' Only the bracketed part is replaced by the size
                                            ' formatted to two places, for example a size of 6
                                            ' gives (6.00), and the text around it is kept; the
                                            ' jump means only the first matching group is
                                            ' rewritten.
                                            DataGridView101(7, i).Value = _
                                                Mid(s2, 1, KakKi_Maetop - 1) & "(" & Format(Chk_size, "0.00") & ")" & Mid(s2, KakKi_Atotop + 1)
                                            GoTo modori
                                        End If
                                    Else
                                        ans = MessageBox.Show("溶接記号に-ﾊｲﾌﾝがありません", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End If
                            Next
                            Set_Ato = False
                        End If
                    Next
                End If
modori:
                Dim s4 As String = DataGridView1(1, DataGrid1_Cell_Y).Value  '記号
                Dim s1 As String = DataGridView101(3, i).Value '長単位
                Dim s5 As String = DataGridView101(4, i).Value '断面1継手
                Dim s7 As String = DataGridView101(11, i).Value  '単重
                Dim sk As String = ""

                '線図計算のセル
                Dim s8 As String = Trim(DataGridView101(7, i).Value) '断面1形状
                Dim s6 As String = "S"
                ' Uses the symbol from DataGridView1 together with this row's unit, joint,
                ' unit-weight and shape cells; it returns the value kek, a possibly rewritten
                ' shape sk and an error text in smsg.
                Calculation_Line_Rckutai(s8, s6, s4, 0, s5, 0, s1, s7, kek, sk, smsg)
                If Len(Trim(sk)) > 0 Then
                    DataGridView101(7, i).Value = sk '断面1形状
                End If
                If Len(Trim(smsg)) > 0 Then
                    ans = MessageBox.Show(" <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' An error stops the row loop, but the cost total and Put_Data below still run
                    ' on the rows done so far.
                    Exit For
                End If
                '本数の計算
                Dim Keta As String = ""
                '単位重量
                Beam_Adjustment(kek, Trim(DataGridView101(11, i).Value), Keta)
                ' Column 9 receives the unit result as the string that Beam_Adjustment produces
                ' from kek.
                DataGridView101(9, i).Value = Keta
                '使うところでTrim()をつける
                Dim kek_Bai As Double = Val(DataGridView101(9, i).Value) * Val(DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Value) '【最新修正箇所】
                Beam_Adjustment(kek_Bai, Trim(DataGridView101(11, i).Value), Keta)
                '部材重量
                DataGridView101(10, i).Value = Keta
            End If
            If Len(Trim(DataGridView101(8, i).Value)) > 0 Then
                '代入変数既存チェック
                For j = 0 To dai_Hen_n - 1
                    If Trim(DataGridView101(8, i).Value) = Trim(dai_Hen_nam(j)) Then
                        ans = MessageBox.Show(" <" & Trim(DataGridView101(8, i).Value) & ">！代入変数が重複しています", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView101(13, i).Value = "！代入変数が重複しています"
                        Exit For
                    End If
                Next
                '使用する代入変数をピックアップする
                ReDim Preserve dai_Hen_nam(dai_Hen_n)
                ReDim Preserve dai_Hen_kek(dai_Hen_n)
                dai_Hen_nam(rsu) = Trim(DataGridView101(8, i).Value)
                ' The stored value of a variable is the row's unit result from column 9, not its
                ' member weight.
                dai_Hen_kek(rsu) = Val(DataGridView101(9, i).Value)
                rsu += 1
                dai_Hen_n = dai_Hen_n + 1
            End If
            DataGridView101(9, i).Style.ForeColor = Color.Black
            DataGridView101(10, i).Style.ForeColor = Color.Black
            If Len(Trim(DataGridView101(9, i).Value)) > 0 Then
                ' A result of zero or below is shown in red and flagged in column 13; a later
                ' check on the same row overwrites that text.
                If Val(DataGridView101(9, i).Value) <= 0 Then
                    DataGridView101(9, i).Style.ForeColor = Color.Red
                    DataGridView101(13, i).Value = "！結果が0以下です"
                End If
            End If
            If Len(Trim(DataGridView101(10, i).Value)) > 0 Then
                If Val(DataGridView101(10, i).Value) <= 0 Then
                    DataGridView101(10, i).Style.ForeColor = Color.Red
                    DataGridView101(13, i).Value = "！結果が0以下です"
                End If
            End If
            If Len(Trim(DataGridView101(14, i).Value)) > 0 Then
                '部材重量に合計金額依頼を求める
                If Not Val(DataGridView101(10, i).Value) = 0 Then
                    j2 = InStr(1, DataGridView101(14, i).Value, "★")
                    If j2 > 0 Then
                        Dim kn As Double = Val(Mid(DataGridView101(14, i).Value, 1, j2 - 1))
                        Dim ju As String = Mid(DataGridView101(14, i).Value, j2 + 1)
                        If Not Val(kn) = 0 Then
                            kei = kei + Val(DataGridView101(9, i).Value) * kn / 1000
                        End If
                    End If
                End If
            End If
        Next
        Dim Message As String = ""
        ' The total goes through Beam_Adjustment with "3", and the results are then passed on by
        ' Put_Data.
        Beam_Adjustment(kei, "3", Message)
        Put_Data()
    End Sub
End Class
