' Edits a project's 地業 definitions. Each definition has a code (bfu, at most 10 characters), a
' name (com) and rows in DataGridView101, and List_no shows it as FixStr(code, 10), a space and
' the name. Each code's data lives in its own file under Data_Dir\Temp, with a name built by
' Set_Ident_Code. Cig_Data_Put writes the file for the code on screen, and Connection_Data joins
' the files of every listed code, in list order, into the list file at Data_path_Lst. Put_data
' runs both steps and is called before the form moves away from a code, so edits reach disk before
' other data is loaded. On load the list is rebuilt from the list file's header lines, and the 工種
' and item masters are read to fill List_mas, which offers values for the grid's current column.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Globalization.CultureInfo


Public Class Form_Cig_Ele

#Region "領域の定義"
    ''' <summary>
    ''' Used as the window title prefix and as the caption of the confirmation boxes; taitol in
    ''' other lines is the same field, since VB names ignore case.
    ''' </summary>
    Private Taitol As String = "地業定義"                    '処理名称

#End Region

#Region "変数の定義"
    '別フォーム呼出しオブジェクト

    Dim Data_path_Lst As String                      '地業定義リストパス
    Dim List_no_Copy_fu As String = ""
    Dim Master_Potision As String = ""

    ''' <summary>
    ''' Count of master 工種 whose category contains "RC". wk_ksy_nam is dimensioned with this count,
    ''' so it has one more slot than names, and its last slot stays blank.
    ''' </summary>
    Dim wk_ksy_n As Integer '工種数
    Dim wk_ksy_nam(0) As String '工種名称

    ''' <summary>
    ''' Count of non-blank lines in the five item masters. Kom_nam has Kom_n + 1 slots, and the last
    ''' one is left blank.
    ''' </summary>
    Dim Kom_n As Integer '項目数
    Dim Kom_nam() As String '項目名称

    Private master_Position As String = ""

    ''' <summary>
    ''' Highest grid column index rather than a column count: 8 means columns 0 to 8, so every
    ''' column loop runs To Grid101_Col_n inclusive and a saved data line carries 2 + 9 = 11 fields.
    ''' </summary>
    Dim Grid101_Col_n As Short = 8
    ''' <summary>
    ''' Address of the last cell entered, set in CellEnter. ListBox_mas_Click writes into row
    ''' DataGrid101_Cell_Y, and Set_ListBox_Master reads column 0 of that row.
    ''' </summary>
    Dim DataGrid101_Cell_X As Integer
    Dim DataGrid101_Cell_Y As Integer

#End Region

#Region "フォームロード"
    Private Sub Form_Ele_Cig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '表示タイトル作成
        Me.Visible = True
        ' The title shows the process name, the data folder and, in ≪≫, the data name.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Me.ImeMode = Windows.Forms.ImeMode.Off                                          '日本語入力固定

        ' The lock set here is released by Menu_Rock_Off in FormClosed.
        Call Menu_Rock_On()                                         '簡易メニューの操作制限 0:操作可,1:操作不可
        Call Menu_Rock_File(Me.Name)
        '-------------------------------------------------------------------------------
        '   データ作成
        '-------------------------------------------------------------------------------

        '地業定義リストパス
        Data_path_Lst = Data_Dir & "\" & Cig_Ele_Lst_path

        '工事情報

        Dim Work_Code As String = ""
        Dim Sp_n As Short = 10
        Dim Buf(Sp_n) As Object
        ' If the list file is missing or empty, List_no starts empty and no code is loaded.
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                FileOpen(1, Data_path_Lst, OpenMode.Input)
                Dim key As String = ""
                Dim nam As String = ""
                Do While Not EOF(1)
                    Work_Code = LineInput(1)
                    ' Only header lines carry "部材符号" in field 1, so data rows are skipped and each
                    ' code gives one list item. Field 0 is the code and field 2 the name, the
                    ' layout Cig_Data_Put writes.
                    If InStr(1, Work_Code, "部材符号", CompareMethod.Binary) <> 0 Then
                        ReDim Buf(Sp_n)
                        Call Line_Analysis_IO(Work_Code, Buf, Sp_n)
                        key = Buf(0)
                        nam = Buf(2)
                        Dim In_mod As String = "New"
                        ' "New" adds the item without selecting it, so loading the list does not
                        ' select every item in turn.
                        Call List_no_Up(key, nam, In_mod)
                    End If
                Loop
                FileClose(1)
            End If
        End If

        '地業電子データ生成処理
        Call Cig_Ele_Development(Data_path_Lst)

        ''工種マスタから新規登録時の工種リストを作成
        Dim missmg As String = ""
        Call Get_Koj_Syu_master(missmg)
        ' When the 工種 master reports a problem the load stops here, so the item masters, the grid
        ' format and RckutaiGrid_Col_n are not set up.
        If Len(Trim(missmg)) > 0 Then
            smsg = missmg & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '工種マスタから新規登録時の工種リストを作成
        Dim lngMax As Integer
        ' Two passes: the first counts matching 工種 to size the array and the second copies their
        ' names. For example, with 5 entries of which 2 match, wk_ksy_nam gets slots 0 to 2, with
        ' names in 0 and 1 and slot 2 blank.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)

        '工種リスト数を確認
        lngMax = mas_Koj_syu_n
        For i As Short = 0 To lngMax
            ' InStr is a case-sensitive substring test, so any category text containing "RC" is
            ' counted here and copied in the second pass.
            If InStr(1, mas_Koj_syu_kbn(i), "RC", CompareMethod.Binary) <> 0 Then
                wk_ksy_n += 1
            End If
        Next i
        '準備ができた段階で改めて工種リストを作成
        Dim sc As Short
        ReDim wk_ksy_nam(wk_ksy_n)
        sc = 0
        lngMax = mas_Koj_syu_n
        For i As Short = 0 To lngMax
            'マスタからSRCと(SRC)を除く 
            If InStr(1, mas_Koj_syu_kbn(i), "RC", CompareMethod.Binary) <> 0 Then
                wk_ksy_nam(sc) = mas_Koj_syu_nam(i)
                sc = sc + 1
            End If
        Next i

        ' Fills Kom_nam, which Set_ListBox_Master filters by the 工種 in column 0.
        Call Get_Koumoku_master()
        '初期予定表示

        Call Set_DataGrid_Format()
        ' Shares this grid's highest column index with the module-level row buffer, which the row
        ' copy and cut menus dimension as (RckutaiGrid_Col_n, rows).
        RckutaiGrid_Col_n = Grid101_Col_n

    End Sub
    ''' <summary>
    ''' Saving must come before the temp files are deleted: Put_data merges them into the list file,
    ''' and deleting them first would lose every edit made in this session.
    ''' </summary>
    Private Sub Form_Ele_Cig_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim wrkFlg As Object
        Dim tmpfile As String
        '保存データ
        wrkFlg = 0
        Call Put_data(wrkFlg)               '保存処理

        ' Kill accepts the wildcard and removes every per-code file. Copy_Cig_Element.tmp does not
        ' start with Cig_Ele_, so it survives.
        tmpfile = Data_Dir & "\Temp\Cig_Ele_*.tmp"
        If Len(Dir(tmpfile)) > 0 Then Kill(tmpfile)

        '管理情報の更新
        Call Menu_Rock_Off()                '簡易メニューの操作制限 0:操作可,1:操作不可

    End Sub
#End Region

#Region "書式の設定"
    ''' <summary>
    ''' Column 0 (工種) is green and columns 2 to 4 are grey; all of these are filled by picking from
    ''' List_mas. Columns 6 and 7 hold right-aligned numbers.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        DataGridView101.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView101.Columns(2).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView101.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView101.Columns(4).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView101.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow

        Dim maxx As Short
        maxx = Grid101_Col_n
        Dim i As Short
        ' Sorting is disabled on all nine columns so that rows stay in the order the user arranged
        ' them, which is the order Cig_Data_Put writes them.
        For i = 0 To maxx
            DataGridView101.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable    'ソートを禁止する
            DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView101.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
#End Region

#Region "データ整理・登録"
    ''' <summary>
    ''' Rebuilds the list file. For each List_no item in display order, it copies that code's temp
    ''' file into Cig_Ele_Work.tmp and then renames that work file over the list file. The list
    ''' file's order therefore follows List_no, and codes without a temp file drop out.
    ''' </summary>
    Private Sub Connection_Data()

        Dim Work_Code As String = ""
        Dim File_path_Get As String
        Dim File_path_Put As String = Data_Dir & "\Temp\Cig_Ele_Work.tmp"
        ' File number 11 is also used by Cig_Data_Put, which closes it before Put_data calls this
        ' method.
        FileOpen(11, File_path_Put, OpenMode.Output)
        Dim i, j As Integer
        For i = 0 To List_no.Items.Count - 1
            Dim key As String = Microsoft.VisualBasic.Left(List_no.Items(i), 10)
            If Len(Trim(key)) > 0 Then
                ' The code is the first 10 characters of the item, mapped to a file name the same
                ' way Cig_Data_Put and Cig_Data_Get map it.
                File_path_Get = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(key) & ".tmp"
                If Len(Dir(File_path_Get)) > 0 Then
                    If FileLen(File_path_Get) > 0 Then
                        FileOpen(1, File_path_Get, OpenMode.Input)
                        Do While Not EOF(1)
                            Work_Code = LineInput(1)
                            ' Blank lines are dropped, so the merged file holds only header and
                            ' data lines.
                            If Len(Trim(Work_Code)) > 0 Then Call PrintLine(11, Work_Code)
                            j += 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next
        FileClose(11)
        ' The list file is replaced when the merged output has content or the list is empty. If the
        ' list has codes but every temp file is missing or empty, the old list file is kept.
        If Len(Dir(File_path_Put)) > 0 Then
            If FileLen(File_path_Put) > 0 Or List_no.Items.Count = 0 Then
                If Len(Dir(Data_path_Lst)) > 0 Then Kill(Data_path_Lst)
                Rename(File_path_Put, Data_path_Lst)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the item master lines from five fixed files, in the order of the File_path array.
    ''' Missing or empty files are skipped.
    ''' </summary>
    Private Sub Get_Koumoku_master()

        Kom_n = 0
        ReDim Kom_nam(Kom_n)
        Dim File_path(4) As String
        Dim wk_data As String = ""
        File_path(0) = Data_Dir & "\mas_Dokouji.dat"
        File_path(1) = Data_Dir & "\mas_Chigyou.dat"
        File_path(2) = Data_Dir & "\mas_SteelBar.dat"
        File_path(3) = Data_Dir & "\mas_Concrete.dat"
        File_path(4) = Data_Dir & "\mas_Katawaku.dat"
        Dim i As Short = 0
        ' The first pass only counts non-blank lines so that Kom_nam can be sized once before the
        ' second pass fills it.
        Do
            If Len(Dir(File_path(i))) > 0 Then
                If FileLen(File_path(i)) > 0 Then
                    FileOpen(1, File_path(i), OpenMode.Input)
                    Do While Not EOF(1)
                        wk_data = LineInput(1)
                        If Len(Trim(wk_data)) > 0 Then Kom_n += 1
                    Loop
                    FileClose(1)
                End If
            End If
            i += 1
        Loop Until i > 4
        ReDim Kom_nam(Kom_n)
        Dim j As Integer = 0
        i = 0
        Do
            If Len(Dir(File_path(i))) > 0 Then
                If FileLen(File_path(i)) > 0 Then
                    FileOpen(1, File_path(i), OpenMode.Input)
                    Do While Not EOF(1)
                        wk_data = LineInput(1)
                        If Len(Trim(wk_data)) > 0 Then
                            Dim spn_k As Short = 20
                            Dim buf(spn_k) As Object
                            ReDim buf(spn_k)
                            Call Line_Analysis_IO(wk_data, buf, spn_k)
                            ' Stores the whole line. Its fields are split again later: field 1 is
                            ' matched against the 工種 in Set_ListBox_Master, and fields 2 to 6 are
                            ' copied into the grid by ListBox_mas_Click.
                            Kom_nam(j) = wk_data
                            j += 1
                        End If
                    Loop
                    FileClose(1)
                End If
            End If
            i += 1
        Loop Until i > 4

    End Sub
#End Region
#Region "リスト整理"
    ''' <summary>
    ''' Adds or renames the list entry for code fu. A blank code does nothing.
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef cm As String, ByRef In_mod As String)

        If Len(Trim(fu)) <= 0 Then Exit Sub
        Dim i As Integer
        Dim key As String = FixStr(fu, 10)

        For i = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(i))) > 0 Then
                Dim key_wk As String = ""
                ' An item is matched by its first 10 characters, compared after trimming against
                ' the trimmed code, so padding does not affect the match.
                If Len(Trim(List_no.Items(i))) > 10 Then
                    key_wk = Mid(List_no.Items(i), 1, 10)
                Else
                    key_wk = List_no.Items(i)
                End If
                If Trim(key_wk) = Trim(fu) Then
                    ' An existing code keeps its place in the list; only its name changes and it
                    ' becomes selected.
                    List_no.Items(i) = key & " " & cm
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next i

        '新規追加
        Dim wrkFlg As Object
        wrkFlg = 0                          'クリア時フラグ
        ' The clear runs only for a new code. fu and cm are ByRef, and callers pass bfu.Text and
        ' com.Text. VB writes those values back into the properties when this method returns, so
        ' the name that Clr_Text blanks reappears in com.
        Call Clr_Text(wrkFlg)
        ' "New" appends the item silently. Any other mode also selects the appended item, using
        ' the index that Items.Add returns.
        If In_mod = "New" Then
            List_no.Items.Add(key & " " & cm)
        Else
            List_no.SelectedIndex = List_no.Items.Add(key & " " & cm)
        End If

    End Sub
    ''' <summary>
    ''' Writes the code on screen to its own temp file, replacing the old contents. The first line
    ''' holds the code, "部材符号" and the name. Each line after it holds the code, "データ" and the values
    ''' of columns 0 to Grid101_Col_n. All fields are joined with Ele_k.
    ''' </summary>
    Private Sub Cig_Data_Put()

        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub

        Dim px As String = Trim(bfu.Text) & Ele_k            '項目キー
        Dim out_bf As String = ""
        Dim File_path_Get As String = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(Trim(bfu.Text)) & ".tmp"
        FileOpen(11, File_path_Get, OpenMode.Output)
        out_bf = px & "部材符号"
        out_bf += Ele_k & com.Text
        Call PrintLine(11, out_bf)

        'データセット
        Dim i, j As Short
        For i = 0 To DataGridView101.RowCount - 1
            out_bf = px & "データ"
            Dim flg As Boolean = False
            ' A row is written only if at least one of its cells has non-blank text, so empty
            ' rows, including the grid's new row, are never saved.
            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                    flg = True
                    Exit For
                End If
            Next
            If flg = True Then
                For j = 0 To Grid101_Col_n
                    out_bf = out_bf & Ele_k & DataGridView101.Item(j, i).Value
                Next
                Call PrintLine(11, out_bf)
            End If
        Next
        FileClose(11)

    End Sub


#End Region

#Region "編集処理"
    ''' <summary>
    ''' Copies the code and name into Cig_Bfu and Cig_Com, saves the code on screen, then merges all
    ''' codes into the list file. The order matters: the merge reads the temp file that Cig_Data_Put
    ''' has just written.
    ''' </summary>
    Private Sub Put_data(ByRef action As Object)

        Cig_Bfu = Trim(bfu.Text)
        Cig_Com = Trim(com.Text)
        Call Cig_Data_Put()
        Call Connection_Data()

    End Sub
    ''' <summary>
    ''' Loads a code's temp file into the form. In "Copy" mode the code box keeps its current value,
    ''' so another code's name and rows are taken over by the code being edited.
    ''' </summary>
    Private Sub Cig_Data_Get(ByVal In_no As String, ByVal In_mod As String)

        Dim wrkFlg As Object
        ' If the source file for a copy is missing, the method returns before clearing, so the
        ' current data stays on screen.
        If In_mod = "Copy" AndAlso Len(Dir(Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(In_no) & ".tmp")) <= 0 Then Exit Sub
        wrkFlg = 0                                  'ｸﾘｱ時フラグ設定(0:全クリア、1:符号クリア以外)
        Call Clr_Text(wrkFlg)

        ' In other modes the form has already been cleared, so a code without a temp file, such as
        ' a new one, leaves an empty form.
        If Len(Trim(In_no)) <= 0 Then Exit Sub
        Dim File_path_Get As String = ""
        If In_mod = "Copy" Then
            File_path_Get = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            File_path_Get = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        '存在チェック
        If Len(Dir(File_path_Get)) <= 0 Then Exit Sub
        'FileLensize
        If FileLen(File_path_Get) <= 0 Then Exit Sub

        FileOpen(201, File_path_Get, OpenMode.Input)
        Dim Sp_n As Short = 20
        Dim buf(Sp_n) As Object
        Dim wrk As String = ""
        Dim buf1 As String = ""
        Dim buf2 As String = ""
        Dim j As Short = 0
        Dim k As Integer = 0
        Do While Not EOF(201)
            wrk = LineInput(201)
            ReDim buf(Sp_n)
            Call Line_Analysis_IO(wrk, buf, Sp_n)
            buf1 = buf(1)
            buf2 = buf(2)
            ' Field 1 gives the record type; other lines are ignored.
            Select Case buf1
                Case "部材符号"
                    ' The code box is set from the file only when the mode is non-empty and not
                    ' "Copy". With the "" and "Copy" modes used in this form, it stays unchanged.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        bfu.Text = buf(0)
                    End If
                    com.Text = buf(2)
                Case "データ"
                    ' Rows are added to a grid that Clr_Text has just emptied, so k matches the
                    ' index of each added row. Field j + 2 goes to column j.
                    DataGridView101.Rows.Add()
                    For j = 0 To Grid101_Col_n
                        DataGridView101.Item(j, k).Value = buf(j + 2)
                    Next
                    k += 1
            End Select
        Loop
        FileClose(201)

    End Sub
    ''' <summary>
    ''' Flag 1 also clears the code box; flag 0 keeps it, so the form can be reloaded under the same
    ''' code. The copy-source box, the name, all grid rows and the saved cell address are always
    ''' reset.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)

        If Flg = 1 Then
            bfu.Text = ""
        End If
        Copy_fu.Text = ""
        com.Text = ""

        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0

    End Sub

#End Region

#Region "区分名称リスト選択"
    ''' <summary>
    ''' Saves the code being edited before bfu.Text is overwritten. Saving after the switch would
    ''' write the form under the new code.
    ''' </summary>
    Private Sub List_no_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_no.Click

        If Len(Trim(bfu.Text)) > 0 Then
            Dim wrkFlg As Object
            wrkFlg = 0                          '通常保存処理
            Call Put_data(wrkFlg)
        End If
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' Takes the code back from the item's first 10 characters, the width List_no_Up pads it
        ' to.
        bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))
        Call Cig_Data_Get(bfu.Text, "")

    End Sub
    ''' <summary>
    ''' Up and Down load the item one place above or below the current selection, with guards so
    ''' nothing happens at the first or last item.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.Up Then
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                Call Cig_Ele_Get(bfu.Text)
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            If List_no.SelectedIndex < (List_no.Items.Count - 1) Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                Call Cig_Ele_Get(bfu.Text)
            End If
        End If
    End Sub
    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' Integer division by &H100000 maps MouseButtons.Left (&H100000) to 1 and
        ' MouseButtons.Right (&H200000) to 2, so the menu opens on a right click only.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = Control.MousePosition
            Me.ContextMenuStrip3.Show(p)
        End If

    End Sub
#End Region

#Region "データ追加ＭＥＮＵ"
    ''' <summary>
    ''' Copies the code's temp file as last saved, so it contains the grid only as of the most
    ''' recent Put_data. A missing or empty file copies nothing.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub
        Dim file_Get As String = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(bfu.Text) & ".tmp"
        Dim file_Put As String = Data_Dir & "\Temp\Copy_Cig_Element.tmp"
        If Len(Dir(file_Get)) > 0 Then                                  'ファイル存在チェック
            If FileLen(file_Get) > 0 Then                               'サイズ０でない
                FileCopy(file_Get, file_Put)                            'ファイルコピー
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the definition held in Copy_Cig_Element.tmp into the code on screen, keeping that code
    ''' and taking the name and rows from the file.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        '対象の有無チェック
        If Len(Trim(bfu.Text)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim fpath As String = Data_Dir & "\Temp\Copy_Cig_Element.tmp"
        '存在チェック
        If Len(Dir(fpath)) <= 0 Then                                    '存在なし
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'FileLensize
        If FileLen(fpath) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim wrkFlg As Object

        FileOpen(201, fpath, OpenMode.Input)

        Dim Sp_n As Short = 20
        Dim buf(Sp_n) As Object
        Dim wrk As String = ""
        Dim buf1 As String = ""
        Dim buf2 As String = ""
        Dim j As Short = 0

        ' Reads only the first line, so that the source code (field 0) can be shown in the
        ' confirmation message.
        wrk = LineInput(201)
        ReDim buf(Sp_n)
        Call Line_Analysis_IO(wrk, buf, Sp_n)
        smsg = "< " & buf(0) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Both No and Cancel abort the paste and close the file.
        If ans <> vbYes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If
        wrkFlg = 0                          'クリア時フラグ
        Call Clr_Text(wrkFlg)
        j = 0
        Dim k As Integer = 0
        ' Rewinds to byte 1 so the loop re-reads the file from its header line, which sets the
        ' name.
        Seek(201, 1)

        Do While Not EOF(201)

            wrk = LineInput(201)
            ReDim buf(Sp_n)
            Call Line_Analysis_IO(wrk, buf, Sp_n)
            buf1 = buf(1)
            buf2 = buf(2)

            Select Case buf1
                Case "部材符号"
                    com.Text = buf(2)
                Case "データ"
                    DataGridView101.Rows.Add()
                    For j = 0 To Grid101_Col_n
                        DataGridView101.Item(j, k).Value = buf(j + 2)
                    Next
                    k += 1
            End Select
        Loop

        ' Puts the pasted name into List_no. The pasted data reaches the temp file only at the
        ' next Put_data.
        Call List_no_Up(bfu.Text, com.Text, "")

        FileClose(201)

    End Sub
    ''' <summary>
    ''' Deletes the selected code's temp file and list item. Because Connection_Data builds the list
    ''' file from List_no, the code disappears from it at the next merge.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click

        ' These locals hide the module-level smsg and ans within this method.
        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim msgTitol As String = "部材定義"

        Dim key As String = ""
        If List_no.SelectedIndex >= 0 Then key = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))
        If Len(Trim(key)) <= 0 Then
            smsg = "削除符号が指定されていません。"
            ans = MessageBox.Show(smsg, msgTitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "< " & key & " >を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, msgTitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes deletes; No and Cancel both leave everything unchanged.
        If ans = vbYes Then
            Dim pth As String = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(key) & ".tmp"
            If Len(Dir(pth)) > 0 Then Kill(pth)
            List_no.Items.RemoveAt(List_no.SelectedIndex)

            Dim wrkFlg As Object
            ' Flag 1 also blanks the code box, so the next save does not write the deleted code
            ' back.
            wrkFlg = 1                          'クリア時フラグ
            Call Clr_Text(wrkFlg)
        ElseIf (ans = vbNo) Then
            Exit Sub
        End If

    End Sub

    'メッセージBOX
    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

#End Region

#Region "要素連携"
    ''' <summary>
    ''' Saves the code being edited as the user enters the code box, before a different code can be
    ''' typed.
    ''' </summary>
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Dim wrkflg As Object
            wrkflg = 0
            Call Put_data(wrkflg)
        End If
        bfu.SelectAll()

    End Sub
    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
                Copy_fu.Focus()

        End Select

    End Sub
    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub
        ' The list key is 10 characters wide, so a longer code is refused here and is not loaded
        ' or listed.
        If Len(Trim(bfu.Text)) > 10 Then
            Call Msg_Box("半角10文字を超えています", "区分入力")
            Exit Sub
        End If
        ' Loads the typed code's data (an empty form if it has none), then adds it to List_no or
        ' renames its entry.
        Call Cig_Data_Get(bfu.Text, "")
        Call List_no_Up(bfu.Text, com.Text, "")

    End Sub

    '項目
    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter

        Copy_fu.SelectAll()

    End Sub
    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bfu.Focus()

            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
                com.Focus()
            Case System.Windows.Forms.Keys.Left
                If Copy_fu.SelectionStart = 0 Then
                    bfu.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Takes over another code's data under the current code; Clr_Text inside Cig_Data_Get empties
    ''' Copy_fu again.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub
        Call Cig_Data_Get(Copy_fu.Text, "Copy")
        Call List_no_Up(bfu.Text, com.Text, "")
    End Sub

    '地業名称
    Private Sub Com_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles com.Enter


    End Sub
    Private Sub Com_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles com.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bfu.Focus()

            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
                DataGridView101.Focus()

            Case System.Windows.Forms.Keys.Left
                If com.SelectionStart = 0 Then
                    bfu.Focus()
                End If
        End Select

    End Sub
    Private Sub Com_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles com.Leave

        ' Updates the list name first, then saves, so the merged list file holds the new name.
        Call List_no_Up(bfu.Text, com.Text, "")
        Dim wrkFlg As Object
        wrkFlg = 0
        Call Put_data(wrkFlg)

    End Sub

    '区分データグリッド 

    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter

        ' The cell address is stored before Set_ListBox_Master runs, because that method reads
        ' column 0 of row DataGrid101_Cell_Y.
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        ' Column 0 selects the 工種 list and column 1 the item list; any other column clears
        ' master_Position.
        Select Case DataGridView101.CurrentCellAddress.X
            Case 0
                master_Position = "工種"
            Case 1
                master_Position = "項目"
            Case Else
                master_Position = ""
        End Select
        Label1.Text = ""
        Call Set_ListBox_Master()

        ' Columns 6 and 7 take numbers or GL-*** text, so Japanese input is switched off there.
        Select Case DataGrid101_Cell_X
            Case 6, 7

                '半角モード設定
                DataGridView101.ImeMode = Windows.Forms.ImeMode.Off
        End Select

    End Sub
    Private Sub DataGridView101_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' Edit_On_New_Row receives this handler's own address; when it returns True, the "*" copy
        ' below does not run for this edit.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub

        ' Row 0 has no row above, so "*" is handled only from row 1 on. A "*" in column 0 copies
        ' the whole row above up to Grid101_Col_n, this grid's last column. In any other column it
        ' copies only that cell from the row above.
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            If DataGridView101.CurrentCellAddress.X = 0 Then
                Dim wk As String = ""
                wk = Mid(DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1)
                If wk = "*" Then
                    Dim i As Short
                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            Else
                Dim wk As String = ""
                wk = Mid(DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1)
                If wk = "*" Then
                    DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y - 1).Value
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Draws 1-based row numbers in the row header (column index -1). For example, row index 0
    ''' shows "1", right-aligned inside the header shrunk by 2 pixels. The default painting runs
    ''' first, and Handled then stops it from running again.
    ''' </summary>
    Private Sub DataGridView101_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        '行番号の表示
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics,
                                 (e.RowIndex + 1).ToString(),
                                 e.CellStyle.Font,
                                 indexRect,
                                 e.CellStyle.ForeColor,
                                 TextFormatFlags.Right Or
                                 TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView101_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView101.KeyDown

        If e.KeyCode = Keys.End Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Home Then
            bfu.Focus()
        End If

        ' Enter is swallowed and replaced by Tab, so entry moves to the next cell to the right
        ' rather than down.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            '次のセルに移す
            System.Windows.Forms.SendKeys.Send("{TAB}")

        End If
    End Sub
    Private Sub DataGridView101_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = Control.MousePosition
            ' The row menu items are usable only while at least one cell is selected.
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip100.Show(p)
        End If
    End Sub
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click

        ' The blank row is inserted at the current row's index, pushing the current row down.
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub
    Private Sub 行コピー100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        ' Copies the selected rows into the module-level buffer, in the order SelectedRows
        ' enumerates them. RckutaiGrid_Select_n records how many rows there are for the paste
        ' menu.
        RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)
        Dim i As Short
        Dim j As Short = 0
        For Each dgvr As DataGridViewRow In DataGridView101.SelectedRows
            For i = 0 To Grid101_Col_n
                RckutaiGrid_Select_y(i, j) = DataGridView101.Item(i, dgvr.Index).Value
            Next
            j += 1
        Next
    End Sub
    Private Sub 行貼付け101ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        If RckutaiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '対象行削除有無
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            Dim i, j As Short
            Dim rowCount As Integer = 0
            rowCount = DataGridView101.CurrentCell.RowIndex()
            ' Buffer slots are inserted from last to first while the insert point moves down. With
            ' 2 copied rows, slot 1 lands at the current row r and slot 0 at r + 1.
            For j = RckutaiGrid_Select_n - 1 To 0 Step -1
                DataGridView101.Rows.Insert(rowCount)
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, rowCount).Value = RckutaiGrid_Select_y(i, j)
                Next
                rowCount += 1
            Next
        ElseIf (ans = vbNo) Then
            Exit Sub
        End If

    End Sub
    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            ' The rows removed here are also stored in the copy buffer, so they can be pasted back
            ' like copied rows.
            RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)
            Dim i As Integer
            Dim j As Integer = 0

            ' Any error raised inside the loop is ignored, and execution continues with the next
            ' statement.
            On Error Resume Next
            For Each dgvr As DataGridViewRow In DataGridView101.SelectedRows
                For i = 0 To Grid101_Col_n
                    RckutaiGrid_Select_y(i, j) = DataGridView101.Item(i, dgvr.Index).Value
                Next
                j += 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(dgvr.Index))
            Next
        ElseIf (ans = vbNo) Then
            Exit Sub
        End If
    End Sub
    Private Sub ListBox_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click

        If List_mas.SelectedIndex < 0 Then Exit Sub

        Dim Grid As String = Trim(List_mas.Items(List_mas.SelectedIndex))
        If Len(Trim(Grid)) > 0 Then
            ' A value picked while the new row is current first adds a real row, and the cell
            ' address is switched to that row.
            If DataGridView101.CurrentRow.IsNewRow Then
                DataGrid101_Cell_Y = DataGridView101.Rows.Add()
            End If
            Select Case DataGridView101.CurrentCellAddress.X
                Case 0
                    DataGridView101(0, DataGrid101_Cell_Y).Value = Grid
                    ' Moving to column 1 fires CellEnter, which refills List_mas with the items
                    ' whose 工種 equals the value just set.
                    DataGridView101.CurrentCell = DataGridView101(1, DataGrid101_Cell_Y) '--↑更新後、右隣に移さないとうまく動作しません。
                Case 1
                    Dim spn_k As Short = 20
                    Dim buf(spn_k) As Object
                    ReDim buf(spn_k)
                    Call Line_Analysis_IO(Grid, buf, spn_k)
                    ' Fields 2 to 6 of the master line fill columns 1 to 5. For example, a line
                    ' whose fields are code, 工種, a, b, c, d, e puts a into column 1 and e into
                    ' column 5. The cursor then moves to column 6 for the thickness.
                    DataGridView101(1, DataGrid101_Cell_Y).Value = buf(2)
                    DataGridView101(2, DataGrid101_Cell_Y).Value = buf(3)
                    DataGridView101(3, DataGrid101_Cell_Y).Value = buf(4)
                    DataGridView101(4, DataGrid101_Cell_Y).Value = buf(5)
                    DataGridView101(5, DataGrid101_Cell_Y).Value = buf(6)
                    DataGridView101.CurrentCell = DataGridView101(6, DataGrid101_Cell_Y) '--↑更新後、右隣に移さないとうまく動作しません。
                    DataGridView101.BeginEdit(True)
                Case 7
                    DataGridView101(7, DataGrid101_Cell_Y).Value = Grid
                    DataGridView101.CurrentCell = DataGridView101(7, DataGrid101_Cell_Y)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Refills List_mas for the current column and returns with an empty list when no cell is
    ''' current. Columns that are not handled below leave the list empty.
    ''' </summary>
    Private Sub Set_ListBox_Master()

        Dim i As Short = 0
        List_mas.Items.Clear()
        If DataGridView101.CurrentCellAddress.X < 0 Or DataGridView101.CurrentCellAddress.Y < 0 Then Exit Sub
        Select Case DataGridView101.CurrentCellAddress.X
            Case 0
                Label1.Text = "※選択BOXより選択"
                For i = 0 To wk_ksy_n
                    If Len(Trim(wk_ksy_nam(i))) > 0 Then List_mas.Items.Add(wk_ksy_nam(i))
                Next
            Case 1
                For i = 0 To Kom_n
                    Label1.Text = "※選択BOXより選択"
                    If Len(Trim(Kom_nam(i))) > 0 Then
                        Dim spn_k As Short = 20
                        Dim buf(spn_k) As Object
                        ReDim buf(spn_k)
                        Call Line_Analysis_IO(Kom_nam(i), buf, spn_k)
                        ' Only master lines whose field 1 equals the 工種 in column 0 of the current
                        ' row are offered, so an empty column 0 yields no items.
                        If buf(1) = DataGridView101.Item(0, DataGrid101_Cell_Y).Value Then
                            List_mas.Items.Add(Kom_nam(i))
                        End If
                    End If
                Next
            Case 6
                Label1.Text = "※厚(mm)"
            Case 7
                Label1.Text = "※直接高さ(mm)、もしくはGL-***で指定"
                ' Offers the text GL-*** as a template; picking it writes it into column 7 through
                ' ListBox_mas_Click.
                List_mas.Items.Add("GL-***")
        End Select

    End Sub
#End Region

End Class
