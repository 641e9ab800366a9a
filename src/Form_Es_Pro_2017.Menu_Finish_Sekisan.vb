' Sets up the estimating and check-sheet menus of the main form and opens the matching work form
' for each menu item. When a drop-down opens, each item is checked if its data file in Data_Dir
' exists and is larger than zero bytes; for items 2 to 7 there is a fallback that scans a per-item
' input list file for an entry marked "※" whose named file exists. Each click handler first stops
' with a message when any selected DataGridView1 row is the last row. Otherwise it sets the shared
' Add_Manual_StartingArgument where needed and shows the target form. Data_Dir, tek_Data_nam,
' Add_kbn_nam, Add_Manual_StartingArgument, ans and Taitol are shared with the rest of the class.
Imports System.IO
Imports System.Math
Imports System.String

Partial Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the check marks each time the estimating drop-down opens, so they reflect the files
    ''' on disk at that moment. All eight items are first cleared, then each is set from its own
    ''' file test. Item k (2 to 7) follows the same pattern: the primary file is tek_Data_nam(k)
    ''' &amp; ".dat", and the fallback list is Add_kbn_nam(k) &amp; "_InputList.dat".
    ''' </summary>
    Private Sub ToolStripMenuItem4_DropDownOpened(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem4.DropDownOpened

        Dim path As String = ""

        Dim Bui_Else_nam As String = ""
        ' Bui_Else_nam is passed in empty and is expected to come back filled by the call, since
        ' it is used right after as a caption.
        Get_Bui_Else_nam_master(Bui_Else_nam)                                                                   '部位その他[マスター]の物件と選択されている物件の名称取得
        ' Stored in slot 7 before the checks below, because the index 7 block builds its input
        ' list file name from Add_kbn_nam(7). Moving this after that block would make it look for
        ' the list under the previous name.
        Add_kbn_nam(7) = Bui_Else_nam
        その他積算ToolStripMenuItem.Text = Add_kbn_nam(7) & "積算"

        建具リストToolStripMenuItem.Checked = False                     '建具リスト表作成
        外装積算ToolStripMenuItem.Checked = False                       '外装仕上数量集計表作成 入力のみ
        内装積算ToolStripMenuItem.Checked = False                       '内装仕上数量集計表作成
        建具積算ToolStripMenuItem.Checked = False                       '建具数量集計表作成
        外構積算ToolStripMenuItem.Checked = False                       '仮設・外構工事 入力のみ
        解体積算ToolStripMenuItem.Checked = False                       '解体工事 入力のみ
        その他積算ToolStripMenuItem.Checked = False                     'その他積算 入力のみ
        複合仕上参照ToolStripMenuItem.Checked = False                     '複合仕上参照

        ' The door list item has only this single file test and no input list fallback.
        path = Data_Dir & "\" & Tat_Data_nam & ".dat"
        Dim FLG_safe As Boolean = False
        ' Dir returns an empty string when nothing matches, so a non-zero length means the file
        ' exists.
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            ' A zero-byte file counts the same as a missing one, so an empty data file leaves the
            ' item unchecked.
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        建具リストToolStripMenuItem.Checked = FLG_safe

        ' Index 2 pairs tek_Data_nam(2) and Add_kbn_nam(2) with the exterior item. The same index
        ' is later passed as Add_Manual_StartingArgument when that item is clicked.
        path = Data_Dir & "\" & tek_Data_nam(2) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The input list is consulted only when the primary file is missing or empty. A non-empty
        ' primary file alone is enough to check the item.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(2) & "_InputList.dat"
            ' If the list file is missing or empty, FLG_safe stays False and the item is
            ' unchecked.
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    ' File number 11 is reused by every block in this method. Each block closes it
                    ' before the next block opens it again, so the blocks must run one after
                    ' another.
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    ' With an upper bound of 10, fld1 has 11 slots, indexes 0 to 10, which covers
                    ' the indexes 0 and 3 read below.
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                            'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ' Each line gets a fresh array so that fields left over from a longer
                        ' earlier line cannot be read as part of a shorter one.
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        ' Only entries whose fourth field is "※" are tested. For such an entry,
                        ' the first field is a file name relative to Data_Dir.
                        If fld1(3) = "※" Then
                            ' path is overwritten here. It is reset with a new value at the start
                            ' of each later block, so that does no harm.
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    ' The first marked entry whose file exists and is non-empty is
                                    ' enough; leaving the loop goes straight to FileClose.
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    ' Example: tek_Data_nam(2).dat is zero bytes, and the list holds two marked
                    ' lines. The first names a missing file, and the second names a 200-byte file.
                    ' The loop reaches the second line, sets FLG_safe to True and closes the list,
                    ' so the exterior item becomes checked.
                    FileClose(11)
                End If
            End If
        End If
        外装積算ToolStripMenuItem.Checked = FLG_safe

        ' Index 3 block, feeding the interior item. It works in the same way as the index 2 block
        ' above.
        path = Data_Dir & "\" & tek_Data_nam(3) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The fallback runs only when tek_Data_nam(3).dat is absent or empty.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(3) & "_InputList.dat"
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    ' File number 11 is free again here, because the previous block closed it on
                    ' every path that opened it.
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                            'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        ' The same "※" marker and first-field file name rules apply as in the
                        ' exterior block.
                        If fld1(3) = "※" Then
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    ' Closed before the next block reopens number 11.
                    FileClose(11)
                End If
            End If
        End If
        内装積算ToolStripMenuItem.Checked = FLG_safe

        ' Index 4 block, feeding the fittings estimate item.
        path = Data_Dir & "\" & tek_Data_nam(4) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The fallback uses the Add_kbn_nam(4) input list.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(4) & "_InputList.dat"
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                           'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        If fld1(3) = "※" Then
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    ' One valid marked entry is enough to check the fittings item.
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    FileClose(11)
                End If
            End If
        End If
        建具積算ToolStripMenuItem.Checked = FLG_safe

        ' Index 5 block, feeding the exterior works item.
        path = Data_Dir & "\" & tek_Data_nam(5) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The fallback uses the Add_kbn_nam(5) input list.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(5) & "_InputList.dat"
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                            'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        If fld1(3) = "※" Then
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    ' The scan stops at the first marked entry whose file exists
                                    ' and is non-empty.
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    FileClose(11)
                End If
            End If
        End If
        外構積算ToolStripMenuItem.Checked = FLG_safe

        ' Index 6 block, feeding the demolition item.
        path = Data_Dir & "\" & tek_Data_nam(6) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The fallback uses the Add_kbn_nam(6) input list.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(6) & "_InputList.dat"
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                            'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        If fld1(3) = "※" Then
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    ' The scan stops at the first marked entry whose file exists
                                    ' and is non-empty.
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    FileClose(11)
                End If
            End If
        End If
        解体積算ToolStripMenuItem.Checked = FLG_safe

        ' Index 7 block, feeding the "other" item. Its input list name depends on the value stored
        ' into Add_kbn_nam(7) at the top of this method.
        path = Data_Dir & "\" & tek_Data_nam(7) & ".dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        ' The fallback runs only when tek_Data_nam(7).dat is absent or empty.
        If FLG_safe = False Then
            '追加工事入力リスト取り込みデータファイルがあれば対応する積算ファイルの有無を見る(4)(5)(6)(7)(8)(9)
            Dim Add_kbn_nam_Input_List As String = Data_Dir & "\" & Add_kbn_nam(7) & "_InputList.dat"
            If Len(Dir(Add_kbn_nam_Input_List, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                If FileLen(Add_kbn_nam_Input_List) > 0 Then
                    FileOpen(11, Add_kbn_nam_Input_List, OpenMode.Input)                '行単位の読み出しINPUTモードでファイルを開く　FileOpen(1,ファイル名,モード)
                    Dim fld_cnt1 As Short = 10                                  '入力の場合のフィールドカウント
                    Dim fld1(fld_cnt1) As Object                     '入力行の分析結果格納フィールド
                    While Not EOF(11)                                            'ファイルの終わりを検出　EOF(1)
                        Dim buf_line1 As String = LineInput(11)
                        ReDim fld1(fld_cnt1)
                        Line_Analysis_IO(buf_line1, fld1, fld_cnt1)                    '行の分析
                        If fld1(3) = "※" Then
                            path = Data_Dir & "\" & fld1(0)
                            If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
                                If FileLen(path) > 0 Then
                                    FLG_safe = True
                                    ' The scan stops at the first marked entry whose file exists
                                    ' and is non-empty.
                                    Exit While
                                End If
                            End If
                        End If
                    End While
                    ' This is the last use of file number 11 in this method.
                    FileClose(11)
                End If
            End If
        End If
        その他積算ToolStripMenuItem.Checked = FLG_safe

        ' The composite finish reference item depends only on Common_Dir_path.dat; it has no input
        ' list fallback.
        path = Data_Dir & "\" & "Common_Dir_path.dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        複合仕上参照ToolStripMenuItem.Checked = FLG_safe

    End Sub

    ''' <summary>
    ''' Opens the door and hardware list form. Unlike the estimate items, it sets no
    ''' Add_Manual_StartingArgument.
    ''' </summary>
    Private Sub 建具リストToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 建具リストToolStripMenuItem.Click

        '建具・造作金物集計表作成
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            ' RowCount - 1 is the index of the last grid row. If any selected row is that row,
            ' nothing opens. When no rows are selected, the loop body never runs and the form is
            ' shown.
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Leaves before Show, so a blocked click opens no form. The message result is kept
                ' in the shared ans.
                Exit Sub
            End If
        Next

        ' Shows the form without a modal wait, so this handler returns at once.
        Form_Tategu_Ele.Show()

    End Sub

    ''' <summary>
    ''' Same guard as the door list, then opens the shared manual estimate form in exterior mode.
    ''' </summary>
    Private Sub 外装積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 外装積算ToolStripMenuItem.Click

        '外装積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 2 matches index 2 used for this item's file check. The argument is set before Show
        ' so the value is already in place when the form appears.
        Add_Manual_StartingArgument = 2                     '起動引数指定　外装
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the shared form in interior mode.
    ''' </summary>
    Private Sub 内装積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 内装積算ToolStripMenuItem.Click

        '内装積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 3 matches index 3 of the interior file check.
        Add_Manual_StartingArgument = 3                     '起動引数指定　内装
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the shared form in fittings mode.
    ''' </summary>
    Private Sub 建具積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 建具積算ToolStripMenuItem.Click

        '建具積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 4 matches index 4 of the fittings file check.
        Add_Manual_StartingArgument = 4                     '起動引数指定　建具仕上
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the shared form for exterior works.
    ''' </summary>
    Private Sub 外構積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 外構積算ToolStripMenuItem.Click

        '外構積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 5 matches index 5 of the exterior works file check.
        Add_Manual_StartingArgument = 5                     '起動引数指定　外構工事
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the shared form for demolition.
    ''' </summary>
    Private Sub 解体積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 解体積算ToolStripMenuItem.Click

        '解体・除却工事積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 6 matches index 6 of the demolition file check.
        Add_Manual_StartingArgument = 6                     '起動引数指定　解体・除却工事
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the shared form for the "other" category, whose caption comes from
    ''' Add_kbn_nam(7).
    ''' </summary>
    Private Sub その他積算ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles その他積算ToolStripMenuItem.Click

        'その他積算
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Value 7 matches index 7 of the "other" file check. The six handlers showing
        ' Form_Manual_Naisou differ only in this value.
        Add_Manual_StartingArgument = 7                     '起動引数指定　その他
        Form_Manual_Naisou.Show()

    End Sub

    ''' <summary>
    ''' Same guard, then opens the composite finish reference form. No starting argument is set.
    ''' </summary>
    Private Sub 複合仕上参照ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 複合仕上参照ToolStripMenuItem.Click
        '複合仕上参照(2017)メニュー
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        Form_Fukugou_Reference.Show()  'プロジェクト(P)　フォームの追加　フォームのオリジナル　フォーム名変更してからOK　フォーム名合わせる
    End Sub

    ''' <summary>
    ''' Same last-row guard, then opens the operation execution form.
    ''' </summary>
    Private Sub 演算処理ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 演算処理ToolStripMenuItem.Click

        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Shown without changing Add_Manual_StartingArgument, so the value from an earlier click
        ' is left as it was.
        Form_Operation_execution.Show()

    End Sub

    ''' <summary>
    ''' Despite the name, the Handles clause ties this to Click. It refreshes the two check-sheet
    ''' item marks, using the same exists-and-non-empty test as the estimating menu, each time that
    ''' item is clicked.
    ''' </summary>
    Private Sub チェックシートToolStripMenuItem_DropDownOpened(sender As System.Object, e As System.EventArgs) Handles チェックシートToolStripMenuItem.Click        'チェックシートToolStripMenuItem

        Dim path As String = ""

        新営工事ToolStripMenuItem.Checked = False
        改修工事ToolStripMenuItem.Checked = False

        ' New construction check sheet file.
        path = Data_Dir & "\" & "Check_List_新営.dat"
        Dim FLG_safe As Boolean = False
        ' As above, Dir returning a non-empty name means the file exists.
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            ' A zero-byte file leaves the item unchecked.
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        新営工事ToolStripMenuItem.Checked = FLG_safe

        ' Renovation check sheet file, tested the same way.
        path = Data_Dir & "\" & "Check_List_改修.dat"
        FLG_safe = False
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then            'ファイル（フォルダ）の有無　　Dir$(パス,vbDirectory)属性
            If FileLen(path) > 0 Then                               'ファイルサイズ（バイト）
                FLG_safe = True
            End If
        End If
        改修工事ToolStripMenuItem.Checked = FLG_safe

    End Sub

    ''' <summary>
    ''' Same last-row guard, then opens the new construction check sheet.
    ''' </summary>
    Private Sub 新営工事ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 新営工事ToolStripMenuItem.Click

        'チェックシート（新営）
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Both check sheet handlers set the value 3 before showing their form.
        Add_Manual_StartingArgument = 3
        Form_Check_List.Show()

    End Sub

    ''' <summary>
    ''' Same last-row guard, then opens the renovation check sheet, which is a different form from
    ''' the new construction one.
    ''' </summary>
    Private Sub 改修工事ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 改修工事ToolStripMenuItem.Click

        'チェックシート（改修）
        For Each item As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = item.Index Then
                '新規行の場合(新規行以外を選択していない場合)
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The same value 3 is used here, and only the form shown differs.
        Add_Manual_StartingArgument = 3
        Form_Check_List2.Show()

    End Sub

    Private Sub ユーザー情報ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ユーザー情報ToolStripMenuItem.Click

        ' The user information form opens with no row selection check.
        Form_user_id.Show()

    End Sub

End Class
