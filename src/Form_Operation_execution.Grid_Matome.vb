' Drives the DataGridView11 editing grid: it numbers the row headers, loads four pick lists from
' data files (seeded from master files or built-in defaults) and offers them in ListBox2 as the
' user moves between cells. Set_Sort_Master must fill the Sort_mas arrays before CellEnter can
' build a list. CellEnter fills ListBox2 for the entered column, and ListBox2_Click writes the
' clicked entry back into that same cell, sometimes also setting the unit column, inserting a
' comment row or calling Calc_keisan. A right-click menu inserts, copies, pastes and deletes rows,
' and copy, paste and delete share the SougouGrid_Select_y buffer. Column 6 holds the row type,
' 計算行 or ｺﾒﾝﾄ行, which decides what columns 1, 2 and 7 accept.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '//**************************************
    '//コンボボックスグリッドコントロール用
    '//**************************************

    '//****************************
    '//グリッド行番号の設定
    '//****************************

    Private Sub DataGridView11_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView11.CellPainting
        ' Only row header cells (column index -1) of data rows are drawn here; the column header
        ' row has RowIndex -1, and all other cells keep the default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'RowHeaderCell の描画領域を決定する
            Dim rect As Rectangle = e.CellBounds
            ' Shrinks the text box by 2 pixels on each side so the right-aligned number stays off
            ' the border; the index is zero-based, so row 0 shows 1.
            rect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                rect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    '//********************************
    '//座標マスターのデータ設定
    '//********************************

    Private Sub Set_Sort_Master()

        ' Each Sort_mas_nX holds the upper index of its array, not a count, so each list starts as
        ' a single empty slot before its file is read.
        Sort_mas_n0 = 0
        Sort_mas_n1 = 0
        Sort_mas_n2 = 0
        Sort_mas_n3 = 0
        '//マスターの項目数のセット
        ReDim Sort_mas_nam0(Sort_mas_n0)
        ReDim Sort_mas_nam1(Sort_mas_n1)
        ReDim Sort_mas_nam2(Sort_mas_n2)
        ReDim Sort_mas_nam3(Sort_mas_n3)

        '//ファイル名設定

        Dim i As Short
        Dim Master_nam As String = ""
        Dim Data_nam As String = ""
        ' Each pass loads one list: 0 for column 0, 1 for column 1, 2 for column 2 and 3 for the
        ' formulas of column 7, which is how CellEnter offers them.
        For i = 0 To 3

            Select Case i
                Case 0
                    Master_nam = Master_Dir & "\" & "mas_Sort_matome.dat"
                    Data_nam = Data_Dir & "\" & "mas_Sort_matome.dat"
                Case 1
                    Master_nam = Master_Dir & "\" & "mas_Sort_koumoku.dat"
                    Data_nam = Data_Dir & "\" & "mas_Sort_koumoku.dat"
                Case 2
                    Master_nam = Master_Dir & "\" & "mas_Sort_tekiyou.dat"
                    Data_nam = Data_Dir & "\" & "mas_Sort_tekiyou.dat"
                Case 3
                    Master_nam = Master_Dir & "\" & "mas_Sort_keisan.dat"
                    Data_nam = Data_Dir & "\" & "mas_Sort_keisan.dat"
            End Select

            Dim Data_Exist As Boolean = False
            ' Dir returns an empty string when the file is absent, and a zero-length file is
            ' treated as absent too.
            If Len(Dir(Data_nam, FileAttribute.Normal)) > 0 Then
                If FileLen(Data_nam) > 0 Then Data_Exist = True
            End If

            Dim Master_Exist As Boolean = False

            ' The working copy under Data_Dir is seeded from Master_Dir only when it is missing or
            ' empty, so an existing data file keeps its edits.
            If Data_Exist = False Then
                '//データファイルがなければマスターファイルをコピー
                If Len(Dir(Master_nam, FileAttribute.Normal)) > 0 Then
                    If FileLen(Master_nam) > 0 Then Master_Exist = True
                End If
                If Master_Exist = True Then
                    FileCopy(Master_nam, Data_nam)
                End If
            End If

            '//「マスター」データファイルの設定
            Dim File_Exist As Boolean = False '//ファイルの存在の有無を確認（有:True, 無:False）
            If Len(Dir(Data_nam, FileAttribute.Normal)) > 0 Then
                If FileLen(Data_nam) > 0 Then

                    ' File number 201 is fixed; it is closed at the end of this block so the next
                    ' pass can open it again.
                    FileOpen(201, Data_nam, OpenMode.Input, OpenAccess.Default) '//データファイルオープン

                    Dim buff_n As Short = 10
                    Dim lbuff() As Object
                    ReDim lbuff(buff_n)
                    Dim mszBuff As String = ""

                    ' The first pass only counts usable lines, those whose first or second field
                    ' is non-blank after Line_Analysis_IO, to size the array.
                    Dim p_sysu As Integer = 0
                    Do While Not EOF(201)

                        mszBuff = LineInput(201)
                        ' Resets the fields for every line so that nothing from the previous line
                        ' is left in lbuff.
                        ReDim lbuff(buff_n)
                        Call Line_Analysis_IO(mszBuff, lbuff, buff_n)

                        '//連想変数のチェック
                        If Len(Trim(lbuff(0))) > 0 Or Len(Trim(lbuff(1))) > 0 Then
                            p_sysu = p_sysu + 1
                        End If

                    Loop

                    ' Turns the count into an upper index: 3 usable lines give 2, so ReDim (2)
                    ' makes 3 slots; 0 lines stay 0 and leave one slot.
                    If p_sysu > 0 Then p_sysu = p_sysu - 1

                    Select Case i
                        Case 0
                            Sort_mas_n0 = p_sysu
                            ReDim Sort_mas_nam0(Sort_mas_n0)
                        Case 1
                            Sort_mas_n1 = p_sysu
                            ReDim Sort_mas_nam1(Sort_mas_n1)
                        Case 2
                            Sort_mas_n2 = p_sysu
                            ReDim Sort_mas_nam2(Sort_mas_n2)
                        Case 3
                            Sort_mas_n3 = p_sysu
                            ReDim Sort_mas_nam3(Sort_mas_n3)
                    End Select

                    ' The second pass must read the same lines again; without rewinding, EOF would
                    ' already be true and nothing would be stored.
                    Seek(201, 1)           '//ファイルの先頭レコードに戻る

                    p_sysu = 0

                    Do While Not EOF(201)

                        mszBuff = LineInput(201)
                        ReDim lbuff(buff_n)
                        Call Line_Analysis_IO(mszBuff, lbuff, buff_n)

                        '//変数のチェック
                        If Len(Trim(lbuff(0))) > 0 Or Len(Trim(lbuff(1))) > 0 Then
                            ' Uses the same test as the counting pass, so p_sysu stays within the
                            ' upper index set above; only the first field is stored.
                            Select Case i
                                Case 0
                                    Sort_mas_nam0(p_sysu) = lbuff(0)
                                Case 1
                                    Sort_mas_nam1(p_sysu) = lbuff(0)
                                Case 2
                                    Sort_mas_nam2(p_sysu) = lbuff(0)
                                Case 3
                                    Sort_mas_nam3(p_sysu) = lbuff(0)
                            End Select
                            p_sysu = p_sysu + 1
                            File_Exist = True '//ファイルの存在の有無を確認（有:True, 無:False）
                        End If

                    Loop


                    ' Recomputes the upper index from the entries actually stored, which is the
                    ' same value the first pass gave.
                    If p_sysu > 0 Then p_sysu = p_sysu - 1

                    Select Case i
                        Case 0
                            Sort_mas_n0 = p_sysu
                        Case 1
                            Sort_mas_n1 = p_sysu
                        Case 2
                            Sort_mas_n2 = p_sysu
                        Case 3
                            Sort_mas_n3 = p_sysu
                    End Select

                    FileClose(201)

                End If
            End If

            '//ファイルのデータが無かった時、規定値を設定する。
            If File_Exist = False Then
                ' Defaults apply when the file was missing, empty or had no usable line; they are
                ' kept only in memory and are not written to disk.
                Select Case i
                    Case 0
                        ' 26 is the upper index, which gives 27 entries at indices 0 to 26.
                        Sort_mas_n0 = 26
                        ReDim Sort_mas_nam0(Sort_mas_n0)
                        Sort_mas_nam0(0) = "全合算"
                        Sort_mas_nam0(1) = "全部位"
                        Sort_mas_nam0(2) = "全区分"
                        Sort_mas_nam0(3) = "手間"
                        Sort_mas_nam0(4) = "雑"
                        Sort_mas_nam0(5) = "材工"
                        Sort_mas_nam0(6) = "■■以下、行追加されます■■"
                        Sort_mas_nam0(7) = "(参考)"
                        Sort_mas_nam0(8) = "(外部)"
                        Sort_mas_nam0(9) = "(内部)"
                        Sort_mas_nam0(10) = "(材料)"
                        Sort_mas_nam0(11) = "(手間)"
                        Sort_mas_nam0(12) = "(材工)"
                        Sort_mas_nam0(13) = "(木製建具)"
                        Sort_mas_nam0(14) = "(ｱﾙﾐ建具)"
                        Sort_mas_nam0(15) = "(鋼製建具)"
                        Sort_mas_nam0(16) = "(ｽﾃﾝﾚｽ建具)"
                        Sort_mas_nam0(17) = "(ｼｬｯﾀｰ)"
                        Sort_mas_nam0(18) = "(ｶﾞﾗｽ)"
                        Sort_mas_nam0(19) = "(撤去)"
                        Sort_mas_nam0(20) = "(改修)"
                        Sort_mas_nam0(21) = "(補強)"
                        Sort_mas_nam0(22) = "(積込･運搬)"
                        Sort_mas_nam0(23) = "(積込)"
                        Sort_mas_nam0(24) = "(運搬)"
                        Sort_mas_nam0(25) = "(処分費)"
                        Sort_mas_nam0(26) = "(産廃税)"
                    Case 1
                        Sort_mas_n1 = 13
                        ReDim Sort_mas_nam1(Sort_mas_n1)
                        Sort_mas_nam1(0) = "床付け"
                        Sort_mas_nam1(1) = "盛土"
                        Sort_mas_nam1(2) = "埋戻し"
                        Sort_mas_nam1(3) = "建設発生土"
                        Sort_mas_nam1(4) = "GL下数量の合計"
                        Sort_mas_nam1(5) = "鉄筋運搬"
                        Sort_mas_nam1(6) = "鉄筋ｽｸﾗｯﾌﾟ"
                        Sort_mas_nam1(7) = "型枠運搬"
                        Sort_mas_nam1(8) = "鉄骨建て方"
                        Sort_mas_nam1(9) = "鉄骨運搬"
                        Sort_mas_nam1(10) = "溶融亜鉛めっき"
                        Sort_mas_nam1(11) = "鉄骨ｽｸﾗｯﾌﾟ"
                        Sort_mas_nam1(12) = "処分費"
                        Sort_mas_nam1(13) = "産業廃棄物税"
                    Case 2
                        ' List 2 defaults to a single blank entry at index 0.
                        Sort_mas_n2 = 0
                        ReDim Sort_mas_nam2(Sort_mas_n2)
                        Sort_mas_nam2(0) = " "
                    Case 3
                        ' 11 is the upper index, which gives 12 entries; entry 0 is a note for the
                        ' user rather than a formula.
                        Sort_mas_n3 = 11
                        ReDim Sort_mas_nam3(Sort_mas_n3)
                        Sort_mas_nam3(0) = "■■Σは式中に１個■■"
                        Sort_mas_nam3(1) = "(Σ(A:B)-C)*0.7"
                        Sort_mas_nam3(2) = "Σ(A:B)"
                        Sort_mas_nam3(3) = "A+B+C"
                        Sort_mas_nam3(4) = "Σ(A:B)*-1"
                        Sort_mas_nam3(5) = "Z1"
                        Sort_mas_nam3(6) = "Z2"
                        Sort_mas_nam3(7) = "Σ(Z1:Z2)"
                        Sort_mas_nam3(8) = "N"
                        Sort_mas_nam3(9) = "M"
                        Sort_mas_nam3(10) = "Z"
                        Sort_mas_nam3(11) = "N-Z"
                End Select

            End If

        Next

    End Sub

    '//***********************************************************************
    '//指定グリッドにデータセットする。
    '//***********************************************************************


    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click

        Dim p_sysu As Integer '//データ項目数
        Dim wrk_moji1 As String

        ' SelectedIndex is -1 when the click lands on no item, and then nothing is written.
        p_sysu = ListBox2.SelectedIndex

        If p_sysu < 0 Then Exit Sub

        wrk_moji1 = Trim(ListBox2.Items(ListBox2.SelectedIndex))
        '//計算式グリッドの場合
        If DataGridView11.CurrentCellAddress.X = 0 Then

            ' Entries containing both parentheses, such as the bracketed labels of list 0, become
            ' a new row inserted above the current one instead of overwriting it.
            If InStr(1, wrk_moji1, "(") > 0 And InStr(1, wrk_moji1, ")") > 0 Then
                '//項目名に”()"があれば前行にコメント行を追加する
                ' The new row is addressed by the insert index (Mono does not move the current cell).
                Dim r As Integer = Me.DataGridView11.CurrentCell.RowIndex
                Me.DataGridView11.Rows.Insert(r)
                ' Marks the inserted row as a comment row in column 6, which later lets its
                ' columns 1 and 2 accept list entries.
                Me.DataGridView11(6, r).Value = "ｺﾒﾝﾄ行"
                Me.DataGridView11(0, r).Value = wrk_moji1
            Else
                ' Entries without parentheses replace column 0 of the current row.
                Me.DataGridView11(0, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(p_sysu))
            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 1 Then

            '//コメント行の場合
            If Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "計算行" Or Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "ｺﾒﾝﾄ行" Then


                ' Reached only on rows typed 計算行 or ｺﾒﾝﾄ行 in column 6; a click on any other row
                ' writes nothing to columns 1 or 2.
                Me.DataGridView11(1, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))

                ' InStr returns a position, so the Or of the positions is non-zero when any
                ' keyword is found. The branch order picks the unit: 建設発生土 contains 土 and gets m3,
                ' while 型枠運搬 fails the first test and gets m2 before the 運搬 test for t is reached.
                If (InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "土") Or InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "埋戻") Or InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "GL下")) Then
                    Me.DataGridView11(4, Me.DataGridView11.CurrentCellAddress.Y).Value = "m3"
                ElseIf (InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "床付け") Or InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "型枠運搬")) Then
                    Me.DataGridView11(4, Me.DataGridView11.CurrentCellAddress.Y).Value = "m2"
                ElseIf (InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "ｽｸﾗｯﾌﾟ") Or InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "運搬") Or InStr(1, ListBox2.Items(ListBox2.SelectedIndex), "建て方")) Then
                    '//鉄骨運搬,鉄骨建て方の場合
                    Me.DataGridView11(4, Me.DataGridView11.CurrentCellAddress.Y).Value = "t"
                End If

            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 2 Then

            '//コメント行の場合
            If Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "計算行" Or Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "ｺﾒﾝﾄ行" Then

                Me.DataGridView11(2, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))

            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 4 Then

            ' Column 4 always takes the chosen unit, and the check below decides whether column 14
            ' follows it.
            Me.DataGridView11(4, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))

            If Len(Trim(Me.DataGridView11(14, Me.DataGridView11.CurrentCellAddress.Y).Value)) > 0 Then
                '//既に追加項目があるので更新しない
            Else
                ' Column 14 is copied from the unit only while it is blank, and the recalculation
                ' runs only in that case.
                Me.DataGridView11(14, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))
                Call Calc_keisan() '//計算式の計算
            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 7 Then

            '//計算行の場合
            If Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "計算行" Then

                ' Column 7 accepts formulas only on 計算行 rows, and the grid is then recalculated.
                Me.DataGridView11(7, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))
                Call Calc_keisan() '//計算式の計算

            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 10 Then

            ' Column 10 takes one of the rounding choices offered by CellEnter (0 to 5, 切捨0 or
            ' 切上0) and triggers a recalculation.
            Me.DataGridView11(10, Me.DataGridView11.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))
            Call Calc_keisan() '//計算式の計算

        End If


    End Sub


    '//*************************************
    '//数値属性の設定
    '//*************************************

    Private Sub DataGridView11_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView11.CellEnter

        ' Mono enters the first cell while it creates the window, before Load has read the lists.
        If Sort_mas_nam0 Is Nothing Then Exit Sub
        ' The list is cleared on every cell entry, so a column with no case below shows an empty
        ' list and ListBox2_Click has nothing to write.
        ListBox2.Items.Clear()

        Dim i As Integer
        Dim Cur_Head As String
        Dim Kome_Find As Boolean = False

        ' Trim makes an empty or Nothing column 6 compare as an empty string, so such a row counts
        ' as neither 計算行 nor ｺﾒﾝﾄ行.
        Cur_Head = Trim(DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value)
        If Cur_Head = "計算行" Or Cur_Head = "ｺﾒﾝﾄ行" Then
            Kome_Find = True
        End If

        If DataGridView11.CurrentCellAddress.X = 0 Then
            '結合文字
            For i = 0 To Sort_mas_n0
                ' Each loop runs up to its Sort_mas_nX inclusive, because those fields hold upper
                ' indices.
                Me.ListBox2.Items.Add(Sort_mas_nam0(i))
            Next

        ElseIf DataGridView11.CurrentCellAddress.X = 1 Then
            '項目
            If Kome_Find = True Then
                ' Lists 1 and 2 are offered only on 計算行 or ｺﾒﾝﾄ行 rows, which matches what
                ' ListBox2_Click accepts.
                For i = 0 To Sort_mas_n1
                    Me.ListBox2.Items.Add(Sort_mas_nam1(i))
                Next
            End If
        ElseIf DataGridView11.CurrentCellAddress.X = 2 Then
            '摘要
            If Kome_Find = True Then
                For i = 0 To Sort_mas_n2
                    Me.ListBox2.Items.Add(Sort_mas_nam2(i))
                Next
            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 4 Then
            '単位

            Dim j As Short
            ' mas_Tan_n is used as an inclusive upper index of mas_Tan_nam, and blank names in its
            ' first column are skipped.
            For j = 0 To mas_Tan_n
                If Len(Trim(mas_Tan_nam(j, 0))) > 0 Then
                    Me.ListBox2.Items.Add(mas_Tan_nam(j, 0))
                End If
            Next

        ElseIf DataGridView11.CurrentCellAddress.X = 6 Then
            '見出し

            '●見出し行の場合
            If Me.DataGridView11(0, Me.DataGridView11.CurrentCellAddress.Y).Value = "計算行" Then
                ' A column 0 equal to 計算行 marks a row added by the context menu, and only such
                ' rows are offered the switch between 計算行 and ｺﾒﾝﾄ行.
                Me.ListBox2.Items.Add("計算行")
                Me.ListBox2.Items.Add("ｺﾒﾝﾄ行")
            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 7 Then
            '計算

            Me.DataGridView11.ImeMode = ImeMode.Off

            ' IME is turned off in columns 7, 9 and 10 so that typing there is not composed by the
            ' input method; column 7 offers formulas only on 計算行 rows.
            If Me.DataGridView11(6, Me.DataGridView11.CurrentCellAddress.Y).Value = "計算行" Then
                For i = 0 To Sort_mas_n3
                    Me.ListBox2.Items.Add(Sort_mas_nam3(i))
                Next
            End If

        ElseIf DataGridView11.CurrentCellAddress.X = 9 Then
            '数量（入力）Ｎ

            Me.DataGridView11.ImeMode = ImeMode.Off

        ElseIf DataGridView11.CurrentCellAddress.X = 10 Then
            '数量（入力）Ｎ計算結果 

            Me.DataGridView11.ImeMode = ImeMode.Off
            ' Rounding choices for the computed quantity; ListBox2_Click writes the chosen one
            ' into column 10 and recalculates.
            Me.ListBox2.Items.Add("0")
            Me.ListBox2.Items.Add("1")
            Me.ListBox2.Items.Add("2")
            Me.ListBox2.Items.Add("3")
            Me.ListBox2.Items.Add("4")
            Me.ListBox2.Items.Add("5")
            Me.ListBox2.Items.Add("切捨0")
            Me.ListBox2.Items.Add("切上0")

        End If

    End Sub

    '// *********************************************
    '//見積ID選択グリッド右クリック時の項目の設定
    '// *********************************************

    Private Sub DataGridView11_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles DataGridView11.MouseUp

        ' MouseButtons flags are multiples of &H100000, so integer division maps Left to 1, Right
        ' to 2 and Middle to 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' The modifier key flags start at &H10000, so Shift gives 1, Control 2 and Alt 4, and
        ' combinations add up.
        Dim ctrShift As Short = ModifierKeys \ &H10000

        ' Only the right button opens the menu; MousePosition is in screen coordinates, which is
        ' what Show expects for its point.
        If Button = 2 Then
            '//右ボタンの場合

            'パネル上のマウスカーソル位置の座標を取得
            Dim pnt As Point = System.Windows.Forms.Control.MousePosition

            ' The row commands are enabled only while at least one cell is selected.
            If Me.DataGridView11.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                Me.空白行追加11ToolStripMenuItem.Enabled = False
                Me.計算行追加11ToolStripMenuItem.Enabled = False
                Me.行コピー11ToolStripMenuItem.Enabled = False
                Me.行貼付け11ToolStripMenuItem.Enabled = False
                Me.行削除11ToolStripMenuItem.Enabled = False
            Else
                Me.空白行追加11ToolStripMenuItem.Enabled = True
                Me.計算行追加11ToolStripMenuItem.Enabled = True
                Me.行コピー11ToolStripMenuItem.Enabled = True
                Me.行貼付け11ToolStripMenuItem.Enabled = True
                Me.行削除11ToolStripMenuItem.Enabled = True
            End If
            'ContextMenuStrip11を、指定した位置に表示する
            Me.ContextMenuStrip11.Show(pnt)
        End If


    End Sub

    '// *********************************************
    '//右ボタンクリック時の項目の設定
    '// *********************************************

    Private Sub 空白行追加11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 空白行追加11ToolStripMenuItem.Click

        ' Inserts one empty row at the current row's index, which pushes the current row down.
        Me.DataGridView11.Rows.Insert(Me.DataGridView11.CurrentCell.RowIndex)

    End Sub

    Private Sub 計算行追加11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算行追加11ToolStripMenuItem.Click

        Dim r As Integer = Me.DataGridView11.CurrentCell.RowIndex
        Me.DataGridView11.Rows.Insert(r)
        ' The new row is addressed by the insert index (Mono does not move the current cell).
        ' Column 0 is set as well so that entering column 6 offers the row type list.
        Me.DataGridView11(0, r).Value = "計算行"
        Me.DataGridView11(6, r).Value = "計算行"

    End Sub

    Private Sub 行コピー11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー11ToolStripMenuItem.Click

        ' The buffer's first bound is fixed at 15 while the copy loop runs to DataGrid11_Col_n, so
        ' that column count must not exceed 15.
        SougouGrid_Col_n = 15 '//列数
        ' Counts whole selected rows only; cells selected without their row give 0, which the
        ' paste handler treats as nothing copied.
        SougouGrid_Select_n = Me.DataGridView11.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' ReDim drops any previous copy; the second bound leaves one slot more than needed, since
        ' j runs from 0 to count-1.
        ReDim SougouGrid_Select_y(SougouGrid_Col_n, SougouGrid_Select_n)


        Dim i As Short
        Dim j As Short
        j = 0
        For Each r As DataGridViewRow In Me.DataGridView11.SelectedRows

            For i = 0 To DataGrid11_Col_n
                ' Values are copied column by column into slot j, in the order SelectedRows
                ' enumerates them.
                SougouGrid_Select_y(i, j) = Me.DataGridView11(i, r.Index).Value
            Next
            j = j + 1

        Next


    End Sub

    Private Sub 行貼付け11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け11ToolStripMenuItem.Click

        ' SougouGrid_Select_n is set by the copy and delete commands; 0 or less means there is
        ' nothing to paste.
        If SougouGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' MessageBox.Show returns a DialogResult whose Yes value equals MsgBoxResult.Yes, so this
        ' comparison holds under Option Strict Off.
        If ans = MsgBoxResult.Yes Then

            Dim i As Short
            Dim j As Short

            Dim sp_sysu As Integer = 0
            sp_sysu = Me.DataGridView11.CurrentCell.RowIndex

            ' Buffer rows are inserted from last to first while the insert point moves down one
            ' row each time, so slots A(0) and B(1) put B at the current row and A below it.
            For j = SougouGrid_Select_n - 1 To 0 Step -1

                Me.DataGridView11.Rows.Insert(sp_sysu)
                For i = 0 To DataGrid11_Col_n
                    ' Writes to index sp_sysu because the row just inserted takes that position.
                    Me.DataGridView11(i, sp_sysu).Value = SougouGrid_Select_y(i, j)
                Next
                sp_sysu = sp_sysu + 1

            Next

        End If

        ' The recalculation runs after Yes, No or Cancel alike.
        Call Calc_keisan() '//集計値の計算

    End Sub

    Private Sub 行削除11ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除11ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            '//行削除の処理

            SougouGrid_Select_n = Me.DataGridView11.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' The rows to delete are first saved into the copy buffer, so the paste command can
            ' put them back.
            ReDim SougouGrid_Select_y(SougouGrid_Col_n, SougouGrid_Select_n)

            Dim i As Integer
            Dim j As Integer
            j = 0
            For Each r As DataGridViewRow In Me.DataGridView11.SelectedRows

                For i = 0 To DataGrid11_Col_n
                    SougouGrid_Select_y(i, j) = Me.DataGridView11(i, r.Index).Value
                Next
                j = j + 1

                ' From here to the end of the procedure, any runtime error is skipped and
                ' execution moves to the next statement.
                On Error Resume Next

                ' The grid's last row is never removed.
                If r.Index < Me.DataGridView11.RowCount - 1 Then
                    Me.DataGridView11.Rows.Remove(Me.DataGridView11.Rows.Item(r.Index))
                End If
            Next
        Else
            ' No leaves without recalculating, while Cancel falls through to Calc_keisan just as
            ' Yes does.
            If ans = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Call Calc_keisan() '//集計値の計算

    End Sub

End Class
