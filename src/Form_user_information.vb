' Maintains a user register for an admin menu. In user_information.dat, each user ID has one
' header line (name, kana name, user mode, function restriction, expiration date) followed by
' PC-name lines, and every field is stored as underscore-joined character codes. On load the data
' file is split into one userID_Ele_<code>.tmp file per user, and the list box is filled with each
' ID and name. Selecting a user reads its temp file into the wk_ fields and PCnam, which
' Set_Ele_Text copies to the controls. Put_data runs when some fields lose focus, when moving in
' the list and on close; it rewrites the current user's temp file and then concatenates the temp
' files of every listed ID back into the data file. VB file numbers 1 and 11 are shared by these
' methods, so each must close its file before another method opens the same number.
Imports System.Environment

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.ControlChars
'
Public Class Form_user_information
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Caption for the row-delete confirmation box.
    ''' </summary>
    Dim Taitol As String = "管理者ﾒﾆｭｰ"
    ''' <summary>
    ''' Relative path, so the data file and the userID_Ele_*.tmp files are resolved against the
    ''' current directory.
    ''' </summary>
    Dim Data_path As String
    ''' <summary>
    ''' Copied from Grid_Col_n at load and used as the first bound of HiroiGrid_Select_y when grid
    ''' rows are deleted.
    ''' </summary>
    Dim DataGrid1_Col_max_n As Integer
    ''' <summary>
    ''' Highest grid column index that is written to file and copied on row delete; at 0 only the
    ''' first column, the PC name, is handled.
    ''' </summary>
    Dim Grid_Col_n As Short = 0
    Dim Grid_Cell_X, Grid_Cell_Y As Integer
    ''' <summary>
    ''' Buffer filled by userID_Ele_Get and shown by Set_Ele_Text: ID, name, kana name, user mode,
    ''' function restriction and expiration date.
    ''' </summary>
    Dim wk_u_ID As String
    Dim wk_u_Nam As String
    Dim wk_u_Nam_kana As String
    Dim wk_u_Mod As String
    Dim wk_u_kin As String
    Dim wk_u_lim As String
    Dim PCnam_n As Integer
    ''' <summary>
    ''' PC names of the current user; its upper bound is PCnam_n, the count of PC lines, so the last
    ''' slot stays empty.
    ''' </summary>
    Dim PCnam() As String
    '
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    Dim kek As Double
    Dim smst As String
    '
    Private Sub Form_user_information_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '
        Me.Text = "管理者ﾒﾆｭｰ"
        ' Paired with the Menu_Rock_Off call in the FormClosed handler.
        Call Module_Sharing_Element_Add.Menu_Rock_On()
        '
        Data_path = "user_information.dat"
        '
        DataGrid1_Col_max_n = Grid_Col_n
        '
        Dim Inpu_Buff As String = ""
        '
        Dim Items(20) As Object
        Dim lmt As Short = 20
        '
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            ' A missing or empty data file leaves the list empty and goes straight to the split,
            ' which repeats the same checks.
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                Do Until EOF(1)
                    Inpu_Buff = LineInput(1)
                    If Len(Trim(Inpu_Buff)) > 0 Then
                        ' A fresh 21-slot array for each line keeps fields of a longer earlier
                        ' line from showing up in a shorter one.
                        ReDim Items(lmt)
                        Line_Analysis_IO(Inpu_Buff, Items, lmt)
                        Dim freq As String = ""
                        Dim naiy As String = ""
                        ' Items(1) is still encoded here, so it is compared with the encoded
                        ' record kind; only header lines add list entries, and PC-name lines are
                        ' passed over.
                        Select Case Items(1)
                            Case Chr_to_Asc("ﾕｰｻﾞｰID")
                                freq = Asc_to_Chr(Items(0))
                                naiy = Asc_to_Chr(Items(2))
                                ' "New" mode adds without moving the selection; List_no_Up matches
                                ' entries against the userID box rather than this ID.
                                Call List_no_Up(freq, naiy, "New")
                            Case Else
                        End Select
                    End If
                Loop
                FileClose(1)
            End If
        End If
        '
        UserID_Ele_Development(Data_path)
        '
        Me.Combo_user_mode.Items.Add("")
        Me.Combo_user_mode.Items.Add("Super User")
        '
        Me.Combo_Function_Restriction.Items.Add("")
        Me.Combo_Function_Restriction.Items.Add("All Ok")
        '
        PCnam_n = 0
        ' Leaves one empty slot so Set_Ele_Text can loop 0 To PCnam_n before any user is loaded.
        ReDim PCnam(PCnam_n)
    End Sub
    '
    Private Sub Form_Wal_Ele_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '
        Call Put_data()         ' 親入力ﾃﾞｰﾀの書き込み
        '
        Dim strFile As String
        ' Put_data runs first because it rebuilds the data file from these temp files; the pattern
        ' then lets Kill remove all of them at once.
        strFile = "userID_Ele_*.tmp"
        ' With a pattern, Dir returns the first match, so this only confirms that at least one
        ' temp file exists.
        If Len(Dir(strFile, FileAttribute.Normal)) > 0 Then
            Kill(strFile)
        End If
        Call Menu_Rock_Off()
        '
    End Sub
    '
    Private Sub UserID_Ele_Development(ByVal In_path As String)
        '
        Dim Buffa_Data As String
        '
        Dim Items(20) As Object
        Dim lmt As Short = 20
        '
        If Len(Dir(In_path, FileAttribute.Normal)) > 0 Then
            If FileLen(In_path) > 0 Then
                ' Splits the data file by user: a header line opens a new userID_Ele_<code>.tmp
                ' for its ID, and each later line with the same ID goes into that file, so a
                ' user's lines must follow its header; lines whose ID differs from the last header
                ' are dropped.
                FileOpen(1, In_path, OpenMode.Input)
                Dim hold As String = ""
                Do Until EOF(1)
                    Buffa_Data = LineInput(1)
                    ReDim Items(lmt)
                    Line_Analysis_IO(Buffa_Data, Items, lmt)
                    Dim freak As String = ""
                    Dim naiyo As String
                    freak = Asc_to_Chr(Items(0))
                    naiyo = ""
                    naiyo = Asc_to_Chr(Items(1))
                    Select Case naiyo
                        Case "ﾕｰｻﾞｰID"
                            ' Closes the previous user's file before file number 11 is reopened
                            ' for the next header.
                            If hold.Length > 0 And hold <> freak Then
                                FileClose(11)
                            End If
                            hold = freak
                            Dim file_nam As String = "userID_Ele_" & Set_Ident_Code(hold) & ".tmp"
                            ' Output mode truncates, so each load rebuilds a user's temp file from
                            ' scratch.
                            FileOpen(11, file_nam, OpenMode.Output)
                            '
                            PrintLine(11, Buffa_Data)
                        Case Else
                            If freak = hold Then
                                PrintLine(11, Buffa_Data)
                            End If
                    End Select
                Loop
                FileClose(11)
                FileClose(1)
            End If
        End If
        '
    End Sub
    '
    Private Sub List_no_Up(ByRef fu As String, ByRef nm As String, ByRef In_mod As String)
        '
        If Len(Trim(fu)) <= 0 Then
            Exit Sub
        End If
        '
        Dim i As Integer
        Dim Fuh As String
        ' Each list entry is the ID fitted by FixStr to 10 characters, a space and the name; the
        ' first 10 characters are what the click, key handlers and Connection_Data read back as
        ' the ID.
        Dim st_wk As String = FixStr(fu, 10)
        '
        For i = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(i))) > 0 Then
                Fuh = ""
                ' For example, an item made of "AB12" padded to 10 and " Taro" gives Fuh "AB12
                ' ", trimmed to "AB12" below; items of 10 characters or fewer are used whole.
                If Len(Trim(List_no.Items(i))) > 10 Then
                    Fuh = Mid(List_no.Items(i), 1, 10)
                Else
                    Fuh = List_no.Items(i)
                End If
                ' The match is against the userID box, not fu; a match rewrites the entry with the
                ' current name and selects it, so a name change updates the list without adding a
                ' duplicate.
                If Trim(Fuh) = Trim(userID.Text) Then       ' Same 8 moji magou
                    List_no.Items(i) = st_wk & " " & nm
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next i
        '
        Call Clr_Text(0)
        '
        If In_mod = "New" Then
            ' When nothing matched, the fields other than the ID were cleared above; "New" mode,
            ' used at load, adds without selecting, while any other mode selects the new entry.
            List_no.Items.Add(st_wk & " " & nm)
        Else
            List_no.SelectedIndex = List_no.Items.Add(st_wk & " " & nm)
        End If
        '
    End Sub
    Private Sub List_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_no.Click
        '
        '
        If Len(Trim(userID.Text)) > 0 Then      ' 前入力確定ﾃﾞｰﾀ格納
            ' Saves the user still shown before the boxes are overwritten with the selected user;
            ' reversing the order would lose those edits.
            Call Put_data()
        End If
        '
        If List_no.SelectedIndex >= 0 Then
            ' The ID is the first 10 characters of the entry, trimmed.
            userID.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
            Call userID_Ele_Get(userID.Text)
            Call Set_Ele_Text()
        End If
        '
    End Sub
    '
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim keyCode As Short = eventArgs.KeyCode
        '
        Select Case keyCode
            Case System.Windows.Forms.Keys.Up        ' ↑キー
                ' Up saves, then loads the entry above the current selection; this handler itself
                ' does not change SelectedIndex.
                If List_no.SelectedIndex > 0 Then
                    Call Put_data()
                    userID.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                    Call userID_Ele_Get(userID.Text)
                    Call Set_Ele_Text()
                End If
            Case System.Windows.Forms.Keys.Down       ' ↓キー
                ' Down does the same with the entry below, stopping at the last entry.
                If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                    Call Put_data()
                    userID.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                    Call userID_Ele_Get(userID.Text)
                    Call Set_Ele_Text()
                End If
        End Select
    End Sub
    '
    '
    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2, while Left
        ' (&H100000) gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim sysID As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        '
        Select Case Button
            Case 2                    ' 右
                Dim pos As Point = System.Windows.Forms.Control.MousePosition     ' メニュー表示位置
                Me.ContextMenuStrip3.Show(pos)                                       ' メニュー表示
        End Select
    End Sub
    '
    '
    Private Sub userID_Ele_Get(ByVal In_Bfu As String)
        '
        wk_u_ID = In_Bfu : wk_u_Nam = "" : wk_u_Nam_kana = "" : wk_u_Mod = "" : wk_u_kin = "" : wk_u_lim = ""
        ' The fields are reset first, so a blank ID or a missing or empty temp file leaves the
        ' form showing a new user with only the ID set.
        PCnam_n = 0
        ReDim PCnam(PCnam_n)
        '
        If Len(Trim(In_Bfu)) <= 0 Then
            Exit Sub
        End If
        '
        Dim strFile As String
        Dim fn As Integer = 11
        strFile = "userID_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(strFile, FileAttribute.Normal)) <= 0 Then
            Exit Sub
        End If
        '
        If FileLen(strFile) <= 0 Then
            Exit Sub
        End If
        '
        FileOpen(11, strFile, OpenMode.Input)           ' ﾌｧｲﾙNoと利用用途別名の関連ﾌｧｲﾙを"input"でｵｰﾌﾟﾝ
        '
        Dim Items(20) As Object
        Dim lmt As Short = 20
        Dim Inpu_Buff As String = ""
        Dim freak As String = ""
        '
        PCnam_n = 0
        ReDim Preserve PCnam(PCnam_n)
        '
        Do Until EOF(fn)                                ' ｵｰﾌﾟﾝ中のﾌｧｲﾙがｼｰｸエンドになるまで繰り返し指示
            Inpu_Buff = LineInput(11)                   ' ﾌｧｲﾙNoから1行単位でﾃﾞｰﾀ読み込み
            ReDim Items(lmt)
            Line_Analysis_IO(Inpu_Buff, Items, lmt)     ' 読み込んだ1行をｺﾝﾏで分解し、配列にｾｯﾄ
            freak = Asc_to_Chr(Items(1))
            Select Case freak
                Case "ﾕｰｻﾞｰID"
                    ' A repeated header line overwrites these fields, so the last one in the file
                    ' wins.
                    wk_u_ID = In_Bfu
                    wk_u_Nam = Asc_to_Chr(Items(2))
                    wk_u_Nam_kana = Asc_to_Chr(Items(3))
                    wk_u_Mod = Asc_to_Chr(Items(4))
                    wk_u_kin = Asc_to_Chr(Items(5))
                    wk_u_lim = Asc_to_Chr(Items(6))
                Case "PCnam"
                    ' For example, three PC lines make PCnam_n 3; the array then has slots 0 to 3,
                    ' filled 0 to 2, with slot 3 left empty.
                    PCnam_n += 1
                Case Else
            End Select
        Loop
        '
        Seek(11, 1)                                     ' ﾌｧｲﾙ№11の切り出し位置をﾌｧｲﾙ開始先頭位置にｾｯﾄ
        '
        Dim i As Integer
        i = 0
        ' Sizes the array to PCnam_n + 1 slots before the second pass fills them in file order.
        ReDim Preserve PCnam(PCnam_n)
        Do Until EOF(fn)
            Inpu_Buff = LineInput(11)                   ' ﾌｧｲﾙNoから1行単位でﾃﾞｰﾀ読み込み
            ReDim Items(lmt)
            Line_Analysis_IO(Inpu_Buff, Items, lmt)     ' 読み込んだ1行をｺﾝﾏで分解し、配列にｾｯﾄ
            freak = Asc_to_Chr(Items(1))
            Select Case freak
                Case "PCnam"
                    PCnam(i) = Asc_to_Chr(Items(2))
                    i = i + 1
                Case Else
            End Select
        Loop
        FileClose(11)
        '
    End Sub
    '
    Private Sub Clr_Text(ByRef Flg)
        '
        If Flg = 1 Then
            ' Flag 1 also clears the ID; 0 keeps it, which Set_Ele_Text and List_no_Up rely on
            ' because they go on working with the ID just typed or loaded.
            Me.userID.Text = ""
        End If
        Me.userNam.Text = ""
        Me.userNamkana.Text = ""
        Me.Combo_user_mode.Text = ""
        Me.Combo_Function_Restriction.Text = ""
        Me.expirationDate.Text = ""
        Me.DataGridView1.Rows.Clear()
        Grid_Cell_X = 0
        Grid_Cell_Y = 0
        ' Leaves the grid with a single row after the clear.
        Me.DataGridView1.RowCount = 1
    End Sub
    Private Sub Set_Ele_Text()
        Dim i As Integer
        '
        Call Clr_Text(0)
        '
        Me.userID.Text = wk_u_ID
        Me.userNam.Text = wk_u_Nam
        Me.userNamkana.Text = wk_u_Nam_kana
        Me.Combo_user_mode.Text = wk_u_Mod
        Me.Combo_Function_Restriction.Text = wk_u_kin
        Me.expirationDate.Text = wk_u_lim
        ' Loops one past the last filled slot; empty slots fail the blank test, and each value
        ' goes to row i, so rows line up with slots while every earlier slot was non-blank.
        For i = 0 To PCnam_n
            If Len(Trim(PCnam(i))) > 0 Then
                Me.DataGridView1.Rows.Add()
                Me.DataGridView1.Item(0, i).Value = PCnam(i)
            End If
        Next i
        '
    End Sub
    ''' <summary>
    ''' Writes the shown user's temp file first and then rebuilds the data file from all listed
    ''' users' temp files; in the other order, the rebuild would pick up the user's old contents.
    ''' </summary>
    Private Sub Put_data()
        Call user_Data_Put()              ' user IDﾃﾞｰﾀの書き込み
        '
        Call Connection_Data()                      ' IDﾃﾞｰﾀの連結処理
        '
    End Sub
    Private Sub user_Data_Put()
        '
        If Len(Trim(userID.Text)) <= 0 Then
            Exit Sub
        End If
        '
        Dim FooID As String
        Dim naiyo As String
        Dim st As String = Trim(userID.Text)
        FooID = Chr_to_Asc(st)
        ' Every line starts with the encoded ID and the field separator, so the split at load can
        ' group lines by user.
        Dim mst As String = FooID & Ele_k
        naiyo = ""
        ' The file name uses the encoded ID; for example, ID "AB" gives userID_Ele_65_66.tmp.
        Dim file_nam As String = "userID_Ele_" & FooID & ".tmp"
        ' Output mode replaces the whole file, so the header and every PC line are rewritten from
        ' the controls each time.
        FileOpen(11, file_nam, OpenMode.Output)        ' ﾃﾞｰﾀ入力ﾌｧｲﾙ Open
        naiyo = mst & Chr_to_Asc("ﾕｰｻﾞｰID") & Ele_k
        naiyo = naiyo & Chr_to_Asc(Trim(userNam.Text)) & Ele_k
        naiyo = naiyo & Chr_to_Asc(Trim(userNamkana.Text)) & Ele_k
        naiyo = naiyo & Chr_to_Asc(Trim(Me.Combo_user_mode.Text)) & Ele_k
        naiyo = naiyo & Chr_to_Asc(Trim(Me.Combo_Function_Restriction.Text)) & Ele_k
        ' Header field order is ID, record kind, name, kana name, user mode, function restriction
        ' and expiration date; userID_Ele_Get reads the last five back from Items(2) to Items(6).
        naiyo = naiyo & Chr_to_Asc(Trim(Me.expirationDate.Text))
        '           ************************************************************************
        PrintLine(11, naiyo)
        '           ************************************************************************
        Dim i As Short                ' ｸﾞﾘｯﾄﾞの行数分
        Dim j As Short                ' ｸﾞﾘｯﾄﾞの列数分
        For i = 0 To DataGridView1.RowCount - 1 Step 1
            ' Rows whose first cell is blank, such as the empty row left by Clr_Text, are not
            ' written.
            If Len(Trim(DataGridView1.Item(0, i).Value)) > 0 Then
                naiyo = mst & Chr_to_Asc("PCnam")
                ' With Grid_Col_n at 0, each PC line holds the ID, "PCnam" and one value, which
                ' userID_Ele_Get reads from Items(2).
                For j = 0 To Grid_Col_n Step 1
                    naiyo = naiyo & Ele_k & Chr_to_Asc(Trim(DataGridView1.Item(j, i).Value))
                Next j
                PrintLine(11, naiyo)
            End If
        Next i
        FileClose(11)
    End Sub
    '
    Private Sub Connection_Data()
        Dim nam As String = ""
        ' Concatenates the temp files in list order into a work file, dropping blank lines, so the
        ' data file keeps users in List_no order and leaves out any ID no longer listed.
        Dim Target_path As String = "userID_Ele_Work.tmp"
        FileOpen(11, Target_path, OpenMode.Output)
        Dim i As Integer
        Dim ii As Integer
        For i = 0 To List_no.Items.Count - 1
            ' The file name is built from the first 10 characters of the entry, the same ID the
            ' temp files were named after.
            Dim file_nam As String = "userID_Ele_" & Set_Ident_Code(Strings.Left(List_no.Items(i), 10)) & ".tmp"
            FileOpen(1, file_nam, OpenMode.Input)
            Do While Not EOF(1)
                nam = LineInput(1)
                If Len(Trim(nam)) > 0 Then
                    PrintLine(11, nam)
                End If
                ii += 1
            Loop
            FileClose(1)
        Next i
        FileClose(11)
        '
        If Len(Dir(Target_path, FileAttribute.Normal)) > 0 Then
            ' An empty work file leaves the current data file as it is, unless the list is empty.
            ' The old file is killed first because Rename fails when the target exists.
            If FileLen(Target_path) > 0 Or List_no.Items.Count = 0 Then
                If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
                    Kill(Data_path)
                End If
                Rename(Target_path, Data_path)
            End If
        End If
        '
    End Sub
    '
    '
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        '
        Dim taitl As String
        Dim comment As String
        Dim ans As MsgBoxResult
        '
        taitl = "ﾕｰｻﾞｰID"
        Dim hinban As String = ""
        If List_no.SelectedIndex >= 0 Then
            hinban = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
        End If
        '
        If Len(Trim(hinban)) <= 0 Then
            comment = "削除符号が指定されていません。"
            ans = MessageBox.Show(comment, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '
        comment = "< " & hinban & " >を削除します。よろしいですか？"
        ans = MessageBox.Show(comment, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Removes the user's temp file and list entry; the data file still holds the user until
        ' the next Put_data, whose rebuild covers only listed IDs.
        If ans = MsgBoxResult.Yes Then
            Dim delf As String = "userID_Ele_" & Set_Ident_Code(hinban) & ".tmp"
            If Len(Dir(delf, FileAttribute.Normal)) > 0 Then
                Kill(delf)
            End If
            List_no.Items.RemoveAt(List_no.SelectedIndex)
            ' Clears the ID too, so the next Put_data has no current user to write.
            Call Clr_Text(1)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
    End Sub
    '
    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim sysID As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        '
        Select Case Button
            Case 2                    ' 右
                Dim pos As Point = System.Windows.Forms.Control.MousePosition     ' メニュー表示位置
                '
                ' 選択セルが無い時：行追加・行削除を使用不可にする
                If Me.DataGridView1.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                    行追加100ToolStripMenuItem.Enabled = False
                    行削除100ToolStripMenuItem.Enabled = False
                Else
                    行追加100ToolStripMenuItem.Enabled = True
                    行削除100ToolStripMenuItem.Enabled = True
                End If
                ContextMenuStrip_Grid.Show(pos)                                       ' メニュー表示
            Case Else
        End Select
    End Sub
    '
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '↓↓↓↓↓↓↓↓ＤａｔａＧｒｉｄＶｉｅｗの行ヘッダに行番号を描画↓↓↓↓↓↓↓↓
        '行ヘッダのセルペイントイベント要素(e)の列インデックス(columnIndex)が
        '０より小さく（行ヘッダだけ）、行インデックス(e.RowIndex)が
        '０以上の場合（列ヘッダとコーナーセルのものでない）
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '既定の描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Inflate with -2, -2 shrinks the rectangle by 2 pixels on each side, so a
            ' 40-pixel-wide header leaves 36 pixels for the right-aligned number.
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            '描画するテキストの書式と色は、行ヘッダセルのスタイルから取得する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            '描画が完了したことを知らせる
            e.Handled = True
        End If
        '↑↑↑↑↑↑↑↑ＤａｔａＧｒｉｄＶｉｅｗの行ヘッダに行番号を描画↑↑↑↑↑↑↑↑
    End Sub
    '
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click
        '
        Me.DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)             ' 行追加
        '
    End Sub
    '
    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        '
        Dim i As Integer
        Dim ii As Integer
        '
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If (ans) = vbYes Then   'yes
            ' 行ﾃﾞｰﾀの取込み
            HiroiGrid_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)          ' 選択行数
            ' Keeps the removed rows' values, column by column, in the module-level
            ' HiroiGrid_Select_y, whose first bound is DataGrid1_Col_max_n.
            ReDim HiroiGrid_Select_y(DataGrid1_Col_max_n, HiroiGrid_Select_n)
            ii = 0
            For Each r As DataGridViewRow In DataGridView1.SelectedRows
                For i = 0 To Grid_Col_n Step 1
                    HiroiGrid_Select_y(i, ii) = DataGridView1.Item(i, r.Index).Value
                Next i
                ii += 1
                DataGridView1.Rows.Remove(DataGridView1.Rows(r.Index))                                      ' 行削除
            Next
            ' Saves at once so the removed PC names also leave the temp file and the data file.
            Call Put_data()
        ElseIf (ans) = vbNo Then   'no
            Exit Sub
        End If
    End Sub
    '
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
        Exit Sub
    End Sub
    '
    '
    Private Sub userID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userID.Enter
        '
        If Len(Trim(userID.Text)) > 0 Then      ' 前入力確定ﾃﾞｰﾀ格納
            ' Saving on entry keeps the shown user's edits, because leaving this box with a
            ' different ID loads that user's data over the fields.
            Call Put_data()
        End If
        '
        Me.userID.SelectAll()
        '
    End Sub
    '
    Private Sub userID_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles userID.KeyDown
        Dim keyCode As Short = eventArgs.KeyCode
        '
        Select Case keyCode
            Case System.Windows.Forms.Keys.End       ' ENDキー
                ' Closing runs the FormClosed handler, which saves and removes the temp files.
                Me.Close()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter       ' ↓ｷｰ、Enterｷｰ
                Me.userNam.Focus()
            Case Else
        End Select
        '
    End Sub
    Private Sub userID_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles userID.Leave
        '
        Dim comment As String
        Dim head As String
        '
        If Len(Trim(userID.Text)) <= 0 Then
            Exit Sub
        End If
        '
        If Len(Trim(userID.Text)) > 10 Then     ' 半角10ｷｬﾗｸﾀ超える
            ' Ten half-width characters is the width of the ID part of a list entry; a longer ID
            ' only shows this message and loads nothing.
            comment = "半角10文字を超えています"
            head = "区分入力"
            Call Msg_Box(comment, head)
            Exit Sub
        Else
            wk_u_ID = Trim(userID.Text)
            Call userID_Ele_Get(userID.Text)
            ' An ID with no temp file shows empty fields as a new user; List_no_Up then selects
            ' its matching entry, or adds and selects a new one.
            Call Set_Ele_Text()
            '
            Call List_no_Up(Me.userID.Text, Me.userNam.Text, "")
        End If
        '
    End Sub
    '
    Private Sub userNam_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userNam.Enter
        Me.userNam.SelectAll()
    End Sub
    '
    Private Sub userNam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles userNam.KeyDown
        Dim keyCode As Integer = eventArgs.KeyCode
        Dim sysID As Integer = eventArgs.KeyData \ &H10000
        '
        Select Case keyCode
            Case System.Windows.Forms.Keys.End       ' ENDキー
                Me.Close()
            Case System.Windows.Forms.Keys.Home      ' HOMEキー
                Me.userID.Focus()
            Case System.Windows.Forms.Keys.Up        ' ↑ｷｰ
                Me.userID.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter       ' ↓ｷｰ、Enterｷｰ
                Me.userNamkana.Focus()
            Case System.Windows.Forms.Keys.Left      ' ←ｷｰ
                ' Left moves back only with the caret at the start; elsewhere it still moves the
                ' caret inside the text.
                If Me.userNam.SelectionStart = 0 Then
                    Me.userID.Focus()
                End If
        End Select
    End Sub
    '
    Private Sub userNam_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userNam.Leave
        ' The list entry is updated before saving because Connection_Data writes only IDs present
        ' in the list; this also refreshes the name shown there.
        Call List_no_Up(Me.userID.Text, Me.userNam.Text, "")
        ' 親入力ﾃﾞｰﾀの書き込み
        Call Put_data()
        '
    End Sub
    '
    Private Sub userNamkana_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userNamkana.Enter
        '
        Me.userNamkana.SelectAll()
        '
    End Sub
    '
    Private Sub userNamkana_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles userNamkana.KeyDown
        Dim keyCode As Integer = eventArgs.KeyCode
        Dim sysID As Integer = eventArgs.KeyData \ &H10000
        '
        Select Case keyCode
            Case System.Windows.Forms.Keys.End       ' ENDキー
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.userID.Focus()
            Case System.Windows.Forms.Keys.Up        ' ↑ｷｰ
                Me.userNam.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter       ' ↓ｷｰ、Enterｷｰ
                ' Down or Enter go on to the user-mode combo.
                Me.Combo_user_mode.Focus()
            Case System.Windows.Forms.Keys.Left      ' ←ｷｰ
                If Me.userNamkana.SelectionStart = 0 Then
                    Me.userNam.Focus()
                End If
        End Select
    End Sub
    '
    Private Sub userNamkana_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userNamkana.Leave
        ' 親入力ﾃﾞｰﾀの書き込み
        Call Put_data()
    End Sub
    '
    Private Sub expirationDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expirationDate.Enter
        Me.expirationDate.SelectAll()
    End Sub
    '
    Private Sub expirationDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles expirationDate.KeyDown
        Dim keyCode As Integer = eventArgs.KeyCode
        Dim sysID As Integer = eventArgs.KeyData \ &H10000
        '
        Select Case keyCode
            Case System.Windows.Forms.Keys.End       ' ENDキー
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.userID.Focus()
            Case System.Windows.Forms.Keys.Up        ' ↑ｷｰ
                Me.Combo_Function_Restriction.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter       ' ↓ｷｰ、Enterｷｰ
                Me.DataGridView1.Focus()
            Case System.Windows.Forms.Keys.Left      ' ←ｷｰ
                If Me.expirationDate.SelectionStart = 0 Then
                    Me.Combo_Function_Restriction.Focus()
                End If
        End Select
    End Sub
    '
    Private Sub expirationDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expirationDate.Leave
        ' 親入力ﾃﾞｰﾀの書き込み
        Call Put_data()
    End Sub
    '
    Private Function Chr_to_Asc(ByRef In_moj As String) As String
        ' Encodes each character as its Asc code joined by underscores, so "ID" gives "73_68"; an
        ' empty or all-space input gives an empty string, and since the parameter is ByRef, a
        ' variable passed in is trimmed in place.
        Dim ret As String = ""
        '
        In_moj = Trim(In_moj)
        If In_moj.Length <= 0 Then
            Return ret
        End If
        '
        Dim Buffa As String
        Dim i As Integer
        Dim ascCode As Integer
        '
        For i = 1 To In_moj.Length
            Buffa = Mid(In_moj, i, 1)
            ascCode = Asc(Buffa)
            ' No underscore follows the last code, so Asc_to_Chr finishes that code at the end of
            ' the string.
            If i = In_moj.Length Then
                ret = ret & CStr(ascCode)
            Else
                ret = ret & CStr(ascCode) & "_"
            End If
        Next i
        Return ret
    End Function
    '
    Private Function Asc_to_Chr(ByRef In_moj As String) As String
        ' Reverses Chr_to_Asc: digits collect in Buffa_1, and each underscore or the last
        ' character turns them into a character with Chr, so "73_68" gives "I" at the underscore
        ' and "D" at the end.
        Dim ret As String = ""
        '
        In_moj = Trim(In_moj)
        If In_moj.Length <= 0 Then
            Return ret
        End If
        '
        Dim Buffa_0 As String = ""
        Dim Buffa_1 As String = ""
        Dim i As Integer
        '
        For i = 1 To In_moj.Length
            Buffa_0 = Mid(In_moj, i, 1)
            If Buffa_0 = "_" Then
                ' A trailing underscore ends the last code here, so "73_" decodes to "I".
                ret = ret & Chr(Buffa_1)
                Buffa_1 = ""
            Else
                If i = In_moj.Length Then
                    Buffa_1 = Buffa_1 & Buffa_0
                    ret = ret & Chr(Buffa_1)
                Else
                    Buffa_1 = Buffa_1 & Buffa_0
                End If
            End If
        Next i
        Return ret
    End Function
End Class
