' Edits the floor element data for one member at a time. A member code typed in bfu or picked in
' List_no is loaded by Flo_Ele_Get into form-level Flo_* arrays, and Set_Ele_Text copies those
' arrays into the text boxes and three grids (positions, beams, slabs). Put_data is called when
' fields are left or grid cells finish editing, and Flo_Data_Put writes the on-screen member into
' its own temp file under Data_Dir\Temp. Connection_Data then joins those temp files, in List_no
' order, into the file at Data_path. List items hold the member code in their first 10 characters,
' so codes longer than 10 are rejected and every lookup uses Left(...,10). Copy_fu and the paste
' menu load another member's data while bfu keeps its code, so the copied values end up under the
' current member.
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Class Form_Flo_Ele
    Inherits System.Windows.Forms.Form

    '(出力)

    '分割位置

    'グリッドの座標

    'グリッドカラム数　Short

    'ポジぬけフラグ

    Private Sub Flo_Data_Put()

        ' Every record line starts with the trimmed code followed by Ele_k, so each line still
        ' names its member after Connection_Data merges all temp files into one.
        Dim Flo_bfu As String
        Dim Flo_bfu_Data As String
        Dim Data_All_Dir As String
        Dim Buf_Writer1 As StreamWriter
        Dim i As Short
        Dim j As Short

        ' With a blank code nothing is written, and any temp file written earlier for another code
        ' stays as it was.
        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub

        Flo_bfu = Trim(bfu.Text) & Ele_k

        Flo_bfu_Data = ""

        ' This path must be built the same way as in Connection_Data and the delete handler, or
        ' the merge and the delete will not find this member's file.
        Data_All_Dir = Data_Dir & "\Temp\Flo_Ele_" _
                & Set_Ident_Code(Trim(bfu.Text)) & ".tmp"

        ' Output mode creates or truncates the file, so each call rewrites the member's whole
        ' record set. Connection_Data also uses file number 11, so the two must never be open at
        ' the same time.
        FileOpen(11, Data_All_Dir, OpenMode.Output) 'ファイルを開く
        Flo_bfu_Data = Flo_bfu & "部材符号" & Ele_k & Trim(bfu.Text)
        PrintLine(11, Flo_bfu_Data)

        Flo_bfu_Data = Flo_bfu & "分割数" & Ele_k & Trim(Bun_x.Text) & Ele_k & Trim(Bun_y.Text)
        ' Flo_S_Flg is a form-level field and is reset before the scan. It becomes True when any
        ' non-blank beam row's code (column 0) equals some Gir_fu(j), j = 0..Gir_n, whose
        ' Gir_kz(j) is "S". For example, row code "B1" with Gir_fu(3) = "B1" and Gir_kz(3) = "S"
        ' sets it True and stops both loops.
        Flo_S_Flg = False
        For i = 0 To DataGridView_Cbe.RowCount - 1
            If Len(Trim(DataGridView_Cbe.Item(0, i).Value)) > 0 Then
                For j = 0 To Gir_n
                    If Trim(Gir_fu(j)) = Trim(DataGridView_Cbe.Item(0, i).Value) Then
                        If Gir_kz(j) = "S" Then
                            Flo_S_Flg = True
                            Exit For
                        End If
                    End If
                Next
                ' The inner Exit For leaves only the j loop, so this second test is what stops the
                ' scan of the remaining rows.
                If Flo_S_Flg Then Exit For
            End If
        Next
        ' Joining a Boolean to a String gives "True" or "False", which becomes the last field of
        ' the 分割数 line.
        Flo_bfu_Data = Flo_bfu_Data & Ele_k & Flo_S_Flg
        PrintLine(11, Flo_bfu_Data)

        Flo_bfu_Data = Flo_bfu & "作図スパン" & Ele_k & Trim(spn_x.Text) & Ele_k & Trim(spn_y.Text)
        PrintLine(11, Flo_bfu_Data)

        ' A position row is written when either column 0 or column 1 has text, the same test
        ' Set_Ele_Text uses when loading. All columns 0..Grid_Pos_Col_n are written untrimmed,
        ' blanks included, so every line has the same field count.
        For i = 0 To DataGridView_Pos.RowCount - 1
            If Len(Trim(DataGridView_Pos.Item(0, i).Value)) > 0 _
            Or Len(Trim(DataGridView_Pos.Item(1, i).Value)) > 0 Then
                Flo_bfu_Data = Flo_bfu & "分割距離"

                For j = 0 To Grid_Pos_Col_n
                    Flo_bfu_Data = Flo_bfu_Data & Ele_k & DataGridView_Pos.Item(j, i).Value
                Next
                PrintLine(11, Flo_bfu_Data)
            End If
        Next i


        ' A beam row is kept only when its code column is non-blank. Its columns are written in
        ' grid order 0..Grid_Cbe_Col_n, which Set_Ele_Text fills back as columns 0..20.
        For i = 0 To DataGridView_Cbe.RowCount - 1
            If Len(Trim(DataGridView_Cbe.Item(0, i).Value)) > 0 Then
                Flo_bfu_Data = Flo_bfu & "梁配置"
                For j = 0 To Grid_Cbe_Col_n
                    Flo_bfu_Data = Flo_bfu_Data & Ele_k & DataGridView_Cbe.Item(j, i).Value
                Next
                PrintLine(11, Flo_bfu_Data)
            End If
        Next

        ' Slab rows follow the same rule as beam rows. Their columns 0..Grid_Slb_Col_n match the
        ' 0..9 filled by Set_Ele_Text.
        For i = 0 To DataGridView_Slb.RowCount - 1
            If Len(Trim(DataGridView_Slb.Item(0, i).Value)) > 0 Then
                Flo_bfu_Data = Flo_bfu & "スラブ配置"
                For j = 0 To Grid_Slb_Col_n
                    Flo_bfu_Data = Flo_bfu_Data & Ele_k & DataGridView_Slb.Item(j, i).Value
                Next
                PrintLine(11, Flo_bfu_Data)
            End If
        Next

        FileClose(11)

    End Sub

    ''-------------------------------------
    '　接続データ作成
    '   List_no_Upを実施していること

    '--------------------------------------

    Private Sub Connection_Data()

        Dim Work_Path As String
        Dim Path_Out As String
        Dim Buf As String
        Dim Buf_Writer As StreamWriter
        Dim i As Integer, fcnt As Integer
        ' The merge goes into a separate work file first, so the current file at Data_path is only
        ' replaced after all temp files have been read.
        Work_Path = Data_Dir & "\Temp\Flo_Ele_Work.tmp"

        FileOpen(11, Work_Path, OpenMode.Output) 'ファイルを開く

        Dim Comp_id As String
        ' The order of List_no decides the order of member blocks in the merged file.
        For i = 0 To List_no.Items.Count - 1
            ' The first 10 characters of an item are its code, and items whose code part is blank
            ' are skipped.
            Comp_id = Microsoft.VisualBasic.Left(List_no.Items(i), 10)
            If Len(Trim(Comp_id)) > 0 Then
                Path_Out = Data_Dir & "\Temp\Flo_Ele_" & Set_Ident_Code(Comp_id) & ".tmp"
                ' Dir returns an empty string when the file is missing, so codes that were never
                ' saved, or were deleted, are skipped. Zero-length files are skipped too.
                If Len(Dir(Path_Out)) > 0 Then
                    If FileLen(Path_Out) > 0 Then
                        FileOpen(1, Path_Out, OpenMode.Input)
                        While Not EOF(1)
                            Buf = LineInput(1)
                            ' Blank lines are dropped, so the merged file holds only record lines.
                            If Len(Trim(Buf)) > 0 Then
                                PrintLine(11, Buf)
                            End If
                            fcnt = fcnt + 1
                        End While
                        FileClose(1)
                    End If
                End If
            End If
        Next

        FileClose(11)

        ' The old data file is replaced when the merge produced something or the list is empty.
        ' A list whose temp files are all empty leaves the previous data file untouched.
        If Len(Dir(Work_Path)) > 0 Then
            If FileLen(Work_Path) > 0 Or List_no.Items.Count = 0 Then
                'データ作成されていたら
                If Len(Dir(Data_path)) > 0 Then Kill(Data_path)
                Rename(Work_Path, Data_path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With Flg = 1 the member code is cleared as well (used after a delete). With Flg = 0 the code
    ''' stays, so a load can refill the fields under the same code. The call also resets
    ''' Cbe_Pos_Flg, Slb_Pos_Flg and the drawing.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)

        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        Bun_x.Text = ""
        Bun_y.Text = ""

        spn_x.Text = ""
        spn_y.Text = ""

        DataGridView_Pos.Rows.Clear()
        DataGridView_Cbe.Rows.Clear()
        DataGridView_Slb.Rows.Clear()

        Cbe_Pos_Flg = False
        Slb_Pos_Flg = False

        Pict1.Image = Nothing
    End Sub

    ''' <summary>
    ''' Reads the Flo_* arrays, which every caller fills first through Flo_Ele_Get. It adds a grid
    ''' row only for non-blank entries and writes that entry at row index J.
    ''' </summary>
    Private Sub Set_Ele_Text()

        Dim J As Integer

        ' The grids are emptied first so that Rows.Add starts from zero rows, while bfu keeps the
        ' current code.
        Clr_Text(0)

        Bun_x.Text = Flo_Bun_x
        Bun_y.Text = Flo_Bun_y
        spn_x.Text = Flo_Spn_x
        spn_y.Text = Flo_Spn_y

        '位置
        DataGridView_Pos.Rows.Clear()

        ' A position entry is shown when either coordinate is non-blank, the same test
        ' Flo_Data_Put uses when writing.
        For J = 0 To Flo_Kyo_n
            If Len(Trim(Flo_Kyo_x(J))) > 0 _
            Or Len(Trim(Flo_Kyo_y(J))) > 0 Then
                DataGridView_Pos.Rows.Add()
                DataGridView_Pos.Item(0, J).Value = Flo_Kyo_x(J)
                DataGridView_Pos.Item(1, J).Value = Flo_Kyo_y(J)
            End If
        Next J

        ' The column order 0..20 here must stay in step with the field order that Flo_Data_Put
        ' writes for 梁配置 lines.
        For J = 0 To Flo_Cbe_n
            If Len(Trim(Flo_Cbe_fu(J))) > 0 Then
                DataGridView_Cbe.Rows.Add()
                DataGridView_Cbe.Item(0, J).Value = Flo_Cbe_fu(J)
                DataGridView_Cbe.Item(1, J).Value = Flo_Cbe_fr1(J)
                DataGridView_Cbe.Item(2, J).Value = Flo_Cbe_fr2(J)
                DataGridView_Cbe.Item(3, J).Value = Flo_Cbe_jk1(J)
                DataGridView_Cbe.Item(4, J).Value = Flo_Cbe_jk2(J)
                DataGridView_Cbe.Item(5, J).Value = Flo_Cbe_lvl(J)
                DataGridView_Cbe.Item(6, J).Value = Flo_Gms_fu(J)
                DataGridView_Cbe.Item(7, J).Value = Flo_Gms_lvl(J)
                DataGridView_Cbe.Item(8, J).Value = Flo_Cbe_fui(J)
                DataGridView_Cbe.Item(9, J).Value = Flo_Cbe_fuj(J)
                DataGridView_Cbe.Item(10, J).Value = Flo_Cbe_sig_L(J)
                DataGridView_Cbe.Item(11, J).Value = Flo_Cbe_sig_R(J)
                DataGridView_Cbe.Item(12, J).Value = Flo_Cbe_hyo(J)
                DataGridView_Cbe.Item(13, J).Value = Flo_Cbe_hyo_pos(J)
                DataGridView_Cbe.Item(14, J).Value = Flo_Cbe_tai(J)
                DataGridView_Cbe.Item(15, J).Value = Flo_Cbe_tai_pos(J)
                DataGridView_Cbe.Item(16, J).Value = Flo_Cbe_tai_ten(J)
                DataGridView_Cbe.Item(17, J).Value = Flo_Cbe_jnt_L(J)
                DataGridView_Cbe.Item(18, J).Value = Flo_Cbe_jnl_L(J)
                DataGridView_Cbe.Item(19, J).Value = Flo_Cbe_jnt_R(J)
                DataGridView_Cbe.Item(20, J).Value = Flo_Cbe_jnl_R(J)
            End If
        Next J

        For J = 0 To Flo_Slb_n
            If Len(Trim(Flo_Slb_fu(J))) > 0 Then

                DataGridView_Slb.Rows.Add()

                DataGridView_Slb.Item(0, J).Value = Flo_Slb_fu(J)
                DataGridView_Slb.Item(1, J).Value = Flo_Slb_x1(J)
                DataGridView_Slb.Item(2, J).Value = Flo_Slb_x2(J)
                DataGridView_Slb.Item(3, J).Value = Flo_Slb_y1(J)
                DataGridView_Slb.Item(4, J).Value = Flo_Slb_y2(J)
                DataGridView_Slb.Item(5, J).Value = Flo_Slb_cig(J)
                DataGridView_Slb.Item(6, J).Value = Flo_Slb_lvl(J)
                DataGridView_Slb.Item(7, J).Value = Flo_Slb_sas(J)
                DataGridView_Slb.Item(8, J).Value = Flo_Slb_glv(J)
                DataGridView_Slb.Item(9, J).Value = Flo_Slb_kuv(J)

            End If
        Next J

        Call Set_DataGridview_pos_Row()

        ' Clearing CurrentCell leaves no beam or slab cell selected after a load.
        DataGridView_Cbe.CurrentCell = Nothing
        DataGridView_Slb.CurrentCell = Nothing

        '配置図描画

        Pict1.Invalidate()

    End Sub

    ''' <summary>
    ''' The member on screen is saved before the clicked one is loaded, so switching members does
    ''' not lose edits.
    ''' </summary>
    Private Sub List_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_no.Click

        If Len(Trim(bfu.Text)) > 0 Then
            Put_data()
        End If

        ' A click below the last item gives index -1; the save above still runs, but nothing new
        ' is loaded.
        If List_no.SelectedIndex < 0 Then Exit Sub
        bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex), 10))

        Call Flo_Ele_Get(bfu.Text)
        'キリ無し

        Call Set_Ele_Text()

    End Sub

    ''' <summary>
    ''' KeyDown runs before the list box moves its selection, so SelectedIndex still points at the
    ''' old item and the neighbour at ±1 is loaded. Up on the first item or Down on the last does
    ''' nothing, because the selection will not move there either.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.Up Then

            If List_no.SelectedIndex > 0 Then
                If Len(Trim(bfu.Text)) > 0 Then Put_data()
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex - 1), 10))
                Call Flo_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If

        ElseIf KeyCode = System.Windows.Forms.Keys.Down Then

            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                If Len(Trim(bfu.Text)) > 0 Then Put_data()
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex + 1), 10))
                Call Flo_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If

    End Sub

    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons.Right is &H200000, which divided by &H100000 gives 2; Left (&H100000) gives
        ' 1. So only a right click opens the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'マウスの右ボタンが押されたか調べる
        If Button = 2 Then

            'マウスカーソルのある位置に置い、その位置をPointオブジェクトで返す
            Dim pnt As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            'コンテキストメニューを表示する
            ContextMenuStrip3.Show(pnt)
        End If

    End Sub

    ''' <summary>
    ''' Only the code is remembered here. The paste handler reads the data later through
    ''' Flo_Ele_Get, so it picks up whatever is saved for that code at paste time.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        If List_no.SelectedIndex < 0 Then Exit Sub

        ' An item longer than 10 characters has extra text after the padded code. For example,
        ' "B1" padded to 10 characters and followed by a description yields "B1".
        If Len(Trim(List_no.Items.Item(List_no.SelectedIndex))) > 10 Then

            List_no_Copy_fu = Trim(Mid(List_no.Items.Item(List_no.SelectedIndex), 1, 10))
        Else

            List_no_Copy_fu = Trim(List_no.Items.Item(List_no.SelectedIndex))

        End If

    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        Dim Ttl As String
        Dim Msg As String

        Dim Result As MsgBoxResult

        Ttl = "部材定義"

        If Len(Trim(List_no_Copy_fu)) <= 0 Then

            Msg = "コピー元が指定されていません。"
            Result = MessageBox.Show(Msg, Ttl, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Msg = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
        Result = MessageBox.Show(Msg, Ttl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Yes loads the source member into the arrays and the screen while bfu keeps the target
        ' code. List_no_Up then registers the target with the copied division counts, and the
        ' screen is refilled. No and Cancel both leave everything unchanged.
        If Result = vbYes Then

            'コピー元データをセット
            Call Flo_Ele_Get(List_no_Copy_fu)

            Call Set_Ele_Text()

            List_no_Up(bfu.Text, Bun_x.Text, Bun_y.Text, "")

            Call Set_Ele_Text()
        ElseIf Result = vbNo Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Deletes the member's temp file and its list entry. Data_path is not touched here; the change
    ''' reaches it the next time Connection_Data merges.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click

        Dim Ttl_msg As String
        Dim Msg As String
        Dim Result As MsgBoxResult
        Dim Delt_data As String

        Dim Delt_Path As String

        Ttl_msg = "部材定義"

        If List_no.SelectedIndex < 0 Then
            Delt_data = ""
        Else
            Delt_data = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex), 10))
        End If

        If Len(Trim(Delt_data)) <= 0 Then
            Msg = "削除符号が指定されていません。"
            Result = MessageBox.Show(Msg, Ttl_msg, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub

        End If

        Msg = "< " & Delt_data & " >を削除します。よろしいですか？"
        Result = MessageBox.Show(Msg, Ttl_msg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If Result = vbYes Then

            Delt_Path = Data_Dir & "\Temp\Flo_Ele_" _
                & Set_Ident_Code(Delt_data) & ".tmp"

            If Len(Dir(Delt_Path)) > 0 Then
                Kill(Delt_Path)
            End If

            ' The index here is at least 0, because a negative index left Delt_data blank and the
            ' handler already returned.
            List_no.Items.RemoveAt((List_no.SelectedIndex))

            ' The code box is cleared too, so handlers that save only when bfu is non-blank will
            ' not write the deleted code back.
            Call Clr_Text(1)

        ElseIf Result = vbNo Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A simple OK-only message box with the given title.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        MsgBox(message, MsgBoxStyle.OkOnly, taitl)

    End Sub

    ''' <summary>
    ''' The member currently shown is saved before its code can be edited.
    ''' </summary>
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Put_data()
        End If

        bfu.SelectAll()

    End Sub

    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.End Then

            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Copy_fu.Focus()
        End If


    End Sub

    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave

        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub

        ' The limit of 10 matches the width of the code part of list items, and Len counts
        ' characters. An overlong code only shows a message; no data is loaded and the list is not
        ' updated.
        If Len(Trim(bfu.Text)) > 10 Then
            Msg_Box("半角10文字を超えています", "区分入力")
            Exit Sub

        End If

        'キリ無し
        Call Flo_Ele_Get(bfu.Text)

        Call Set_Ele_Text()

        ' The list entry for the code is added or refreshed with the current division counts; the
        ' fourth argument is always empty here.
        List_no_Up(bfu.Text, Bun_x.Text, Bun_y.Text, "")

    End Sub

    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub


    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Up Then  '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Bun_x.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            If Copy_fu.SelectionStart = 0 Then '左へ
                bfu.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the data of the code typed in Copy_fu while bfu stays unchanged. List_no_Up then
    ''' registers that data under the current code, so typing a source code here copies the member.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave

        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub

        Call Flo_Ele_Get(Copy_fu.Text)

        Call Set_Ele_Text()

        List_no_Up(bfu.Text, Bun_x.Text, Bun_y.Text, "")

    End Sub

    Private Sub Bun_x_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bun_x.Enter

        Bun_x.SelectAll()

    End Sub


    ''' <summary>
    ''' Field navigation: Home returns to bfu, while Up, or Left with the caret at position 0, goes
    ''' to the previous field. Down or Enter goes to the next field.
    ''' </summary>
    Private Sub Bun_x_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Bun_x.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Up Then  '上へ
            Copy_fu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Bun_y.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            If Bun_x.SelectionStart = 0 Then '左へ
                Copy_fu.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The list is refreshed with the new Bun_x before Put_data runs.
    ''' </summary>
    Private Sub Bun_X_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bun_x.Leave

        'キリ無し
        List_no_Up(bfu.Text, Bun_x.Text, Bun_y.Text, "")

        Put_data()
    End Sub

    Private Sub Bun_y_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bun_y.Enter
        Bun_y.SelectAll()
    End Sub

    Private Sub Bun_y_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Bun_y.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Up Then  '上へ
            Bun_x.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            DataGridView_Pos.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            If Bun_y.SelectionStart = 0 Then '左へ
                Bun_x.Focus()
            End If
        End If

    End Sub


    Private Sub Bun_y_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bun_y.Leave

        'キリ無し
        List_no_Up(bfu.Text, Bun_x.Text, Bun_y.Text, "")

        Put_data()

    End Sub


    Private Sub Spn_x_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_x.Enter

        spn_x.SelectAll()

    End Sub

    ''' <summary>
    ''' Every navigation key except Home and End moves to spn_y, so focus loops between the two span
    ''' boxes.
    ''' </summary>
    Private Sub Spn_x_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn_x.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Up Then  '上へ
            spn_y.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            spn_y.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            If spn_x.SelectionStart = 0 Then '左へ
                spn_y.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Span edits call Put_data but do not update List_no, since the list is only given the
    ''' division counts.
    ''' </summary>
    Private Sub Spn_x_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_x.Leave

        Put_data()

    End Sub


    Private Sub Spn_y_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_y.Enter

        spn_y.SelectAll()

    End Sub

    Private Sub Spn_y_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn_y.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
        ElseIf KeyCode = System.Windows.Forms.Keys.Home Then '上へ
            bfu.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Up Then  '上へ
            spn_x.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            spn_x.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Left Then
            If spn_y.SelectionStart = 0 Then '左へ
                spn_x.Focus()
            End If

        End If
    End Sub

    Private Sub Spn_y_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_y.Leave
        Put_data()
    End Sub


    '行、列番号出力

    Private Sub DataGridView_Pos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Pos.CellEnter

        ' Stores the address of the entered cell in form-level fields. Tool_pos = "Pos" marks the
        ' position grid as the last grid entered.
        Grid_Pos_Cell_X = DataGridView_Pos.CurrentCellAddress.X
        Grid_Pos_Cell_Y = DataGridView_Pos.CurrentCellAddress.Y
        Tool_pos = "Pos"
    End Sub

    Private Sub DataGridView_Pos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Pos.CellEndEdit
        ' Each finished cell edit calls Put_data, so grid changes do not depend on leaving the
        ' grid.
        Put_data()
    End Sub

    Private Sub DataGridView_Pos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Pos.KeyDown

        ' End closes the form and Home returns to the code box; all other keys keep the grid's
        ' default behaviour.
        If e.KeyCode = Keys.End Then
            Close()
        ElseIf e.KeyCode = Keys.Home Then '上へ
            bfu.Focus()
        Else


        End If
    End Sub

End Class
