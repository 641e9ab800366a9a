' Moves one grid row's element data between DataGridView1, the text boxes for foundation, column
' and beam placement, and temp files under Data_Dir\Temp. Rc_Kobetu_Fnd_Development splits a
' source file into one <Taitol>_<ident>.tmp per 区分番号 block. Manual_Kutai_Get reads such a file
' back into row DataGrid1_Cell_Y and the text boxes. The context menu's copy writes the current
' row and text boxes to Top_Copy_element_r.tmp, and paste reads that file onto another row while
' keeping the target's number, then calls Put_Data. Both readers key on the record name in ele(1):
' 区分番号, 基礎配置, 柱配置 or 梁配置.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the temp file for number In_no into row DataGrid1_Cell_Y and the placement text boxes.
    ''' In_mod "Copy" reads the Top_Copy_ duplicate that the copy menu makes from the data file, and
    ''' any other value reads &lt;Taitol&gt;_&lt;ident&gt;.tmp. Nothing is loaded when the number is
    ''' blank or the file is missing or empty.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)

        Dim inpf As String
        Dim ele_sz As Short
        Dim ele() As Object
        Dim ele_Line As String
        Dim ele_mnm As String
        Dim ele_r As String
        Dim ele_sr As Short
        Dim i, j As Integer
        ' This clear runs before those checks, so a blank number or an absent file still leaves
        ' the text boxes empty and the labels gray. Passing 0 keeps the row's column 0.
        Clr_Text(0)

        '要素の数だけ繰り返し読込み処理を行う 
        If Len(VB.Trim(In_no)) <= 0 Then Exit Sub
        inpf = ""
        If In_mod = "Copy" Then
            inpf = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            inpf = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        If Len(Dir(inpf)) <= 0 Then Exit Sub
        If FileLen(inpf) <= 0 Then Exit Sub

        FileOpen(201, inpf, OpenMode.Input)
        ' ele spans indices 0 to 20, and the widest record, 梁配置, uses indices up to 17.
        ele_sz = 20
        ReDim ele(ele_sz)
        ele_Line = ""
        ele_mnm = ""
        ele_r = ""
        ele_sr = 0
        i = 0
        j = 0
        Do While Not EOF(201)
            '要素行の読込み 
            ele_Line = LineInput(201)
            '行を要素に分解
            ReDim ele(ele_sz)
            ' The array was emptied by ReDim without Preserve just before this call, so a short
            ' line never keeps fields left over from the previous line.
            Line_Analysis_IO(ele_Line, ele, ele_sz)
            ele_mnm = ele(1)
            ele_r = ele(2)
            ' Lines whose record name matches no case are skipped. If a name repeats, the last
            ' line wins, because each assignment overwrites the one before.
            Select Case (ele_mnm)
                Case "区分番号"
                    ' Column 0 holds the number. It is overwritten from ele(0) only when In_mod is
                    ' non-blank and not "Copy", so a blank or copy load keeps the row's own
                    ' number. Columns 1 to 7 take ele(3) to ele(9), one index per column.
                    If Len(VB.Trim(In_mod)) > 0 And VB.Trim(In_mod) <> "Copy" Then DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ele(0)
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = ele(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = ele(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = ele(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = ele(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = ele(7)
                    DataGridView1.Item(6, DataGrid1_Cell_Y).Value = ele(8)
                    DataGridView1.Item(7, DataGrid1_Cell_Y).Value = ele(9)
                    ' The level label shows ele(5), the same value placed in column 3, prefixed by
                    ' ▽.
                    znam.Text = "▽" & ele(5)

                Case "基礎配置"
                    ffu.Text = ele(2) : flv.Text = ele(3)

                Case "柱配置"
                    cfu.Text = ele(2) : cdx.Text = ele(3) : cdy.Text = ele(4)

                Case "梁配置"
                    ' Sixteen beam fields come in four groups of four, in the order L, R, U, D,
                    ' and each group runs fu, lv, b, d. They fill ele(2) to ele(17) in the same
                    ' order the copy menu writes them.
                    gfu_L.Text = ele(2) : glv_L.Text = ele(3) : gb_L.Text = ele(4) : gd_L.Text = ele(5)
                    gfu_R.Text = ele(6) : glv_R.Text = ele(7) : gb_R.Text = ele(8) : gd_R.Text = ele(9)
                    gfu_U.Text = ele(10) : glv_U.Text = ele(11) : gb_U.Text = ele(12) : gd_U.Text = ele(13)
                    gfu_D.Text = ele(14) : glv_D.Text = ele(15) : gb_D.Text = ele(16) : gd_D.Text = ele(17)
            End Select
        Loop
        FileClose(201)

    End Sub
    ''' <summary>
    ''' Blanks every placement text box and the ▽ level label, and resets the eleven status labels
    ''' to light gray. Only Flg = 1 also clears column 0 of row DataGrid1_Cell_Y, and the callers
    ''' here pass 0 so the number survives.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)
        '要素配置ー基礎のテキスト消込 
        If Flg = 1 Then DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        ffu.Text = "" : flv.Text = "" : znam.Text = ""
        '要素配置ー柱のテキスト消込 
        cfu.Text = "" : cdx.Text = "" : cdy.Text = ""
        '要素配置ー梁のテキスト消込 
        gfu_L.Text = "" : glv_L.Text = "" : gb_L.Text = "" : gd_L.Text = ""
        gfu_R.Text = "" : glv_R.Text = "" : gb_R.Text = "" : gd_R.Text = ""
        gfu_U.Text = "" : glv_U.Text = "" : gb_U.Text = "" : gd_U.Text = ""
        gfu_D.Text = "" : glv_D.Text = "" : gb_D.Text = "" : gd_D.Text = ""

        Label_sl.BackColor = Color.LightGray
        Label_Fvh.BackColor = Color.LightGray
        Label_Fvv.BackColor = Color.LightGray
        Label_Fu.BackColor = Color.LightGray
        Label_Fd.BackColor = Color.LightGray
        Label_Cu.BackColor = Color.LightGray
        Label_Cd.BackColor = Color.LightGray
        Label_Gl.BackColor = Color.LightGray
        Label_Gr.BackColor = Color.LightGray
        Label_Gu.BackColor = Color.LightGray
        Label_Gd.BackColor = Color.LightGray

    End Sub
    ''' <summary>
    ''' Splits In_path into one temp file per number. A line's number is the text before its first
    ''' Ele_k, and lines with no Ele_k or a blank number are dropped. A line containing 区分番号 starts
    ''' a new output on file number 1. Other lines are written only when their number equals the
    ''' block just opened, so lines before any header, or lines belonging to another number, are
    ''' lost.
    ''' </summary>
    Private Sub Rc_Kobetu_Fnd_Development(ByVal In_path As String)

        If Len(Dir(In_path)) <= 0 Then Exit Sub
        If FileLen(In_path) <= 0 Then Exit Sub

        FileOpen(11, In_path, OpenMode.Input)
        Dim Line_Data As String = ""
        Dim Pbuf As String
        Dim kno_old As String = ""

        Do While Not EOF(11)
            '先頭部の読込み 
            Line_Data = LineInput(11)
            If InStr(1, Line_Data, Ele_k) <> 0 Then
                Dim ekb As String = ""
                '区分読取り 
                ekb = Mid(Line_Data, 1, InStr(1, Line_Data, Ele_k) - 1)
                If Len(VB.Trim(ekb)) > 0 Then
                    If InStr(1, Line_Data, "区分番号") <> 0 Then
                        ' kno_old stays empty until the first header, which tells that header that
                        ' no file 1 is open yet.
                        If kno_old.Length > 0 Then FileClose(1)
                        kno_old = ekb
                        Pbuf = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(kno_old) & ".tmp"
                        ' OpenMode.Output truncates, so if the same number heads two blocks, the
                        ' later block replaces the earlier one.
                        FileOpen(1, Pbuf, OpenMode.Output)
                        'pattern(1) 
                        PrintLine(1, Line_Data)
                    Else
                        'pattern(2)
                        If ekb = kno_old Then PrintLine(1, Line_Data)
                    End If
                End If
            End If
        Loop
        ' The last block's file stays open through the loop and is closed here together with the
        ' source.
        FileClose(1)
        FileClose(11)

    End Sub
    ''' <summary>
    ''' Every column from 0 to Grid1_Col_n inclusive is made unsortable with a centered header, so
    ''' Grid1_Col_n serves as the last column index and header clicks do not reorder rows.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        Dim Irow, i As Short
        Irow = Grid1_Col_n
        For i = 0 To Irow
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp

        ' MouseButtons flags start at bit 20, so integer division by &H100000 maps Left (&H100000)
        ' to 1 and Right (&H200000) to 2. The menu therefore opens only for the right button.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then

            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' takes.
            Dim pos As Point = System.Windows.Forms.Control.MousePosition
            ContextMenuStrip1.Show(pos)

        End If

    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click

        ' Insert puts a new empty row at the current row's index and pushes the current row down
        ' one.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)

    End Sub

    ''' <summary>
    ''' Writes the current row and the text boxes to Top_Copy_element_r.tmp, a relative path under
    ''' the working directory. It also duplicates that number's data file as
    ''' Top_Copy_&lt;ident&gt;.tmp for Manual_Kutai_Get's "Copy" mode. Column 1 must be non-blank,
    ''' and column 0 supplies the number, which stays in DataGridview1_Copy_No after return.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        'DataGridview1データの物理ファイル 
        Dim dtfile As String = ""
        Dim tpcopyfile As String = ""
        Dim tpcopyfile_r As String = ""
        Dim tpCopy_no As String = ""
        Dim i As Short
        Dim tpckno As String = ""  '要素記号 
        Dim tpckno2 As String = "" 'Top区分 
        'コピーデータの存在チェック 
        Dim dkey As Boolean = False
        If Len(VB.Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then dkey = True
        If Not dkey Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '転送対象の区分No取り込み値が物理データに存在するか 
        DataGridview1_Copy_No = VB.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(VB.Trim(DataGridview1_Copy_No)) <= 0 Then Exit Sub
        'データグリッドのデータの物理ファイルを開く 
        dtfile = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        'コピー対象の上部データの物理ファイルを開く 
        tpcopyfile = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        ' The duplicate is made only when the data file exists and is non-empty. Otherwise an
        ' older Top_Copy_ file for that number is left as it was.
        If Len(Dir(dtfile)) > 0 Then If FileLen(dtfile) > 0 Then FileCopy(dtfile, tpcopyfile)

        'コピー作業用要素区分ファイルを開く 
        tpCopy_no = "Top_Copy_element_r.tmp"
        ' Each line starts with the number, Ele_k and then the record name, which places the name
        ' where the readers in this form take it from ele(1).
        tpckno = VB.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k  '要素記号 
        tpckno2 = ""
        ' Output mode truncates, so each copy replaces what an earlier copy left for paste.
        FileOpen(11, tpCopy_no, OpenMode.Output)
        If Len(VB.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub
        '基礎下端 
        '① 出力用データの集計 
        '区分番号 
        tpckno2 = tpckno & "区分番号"
        ' Columns 0 to Grid1_Col_n follow the record name in order. Paste reads these back as
        ' ele(2) for column 0 and ele(3) to ele(9) for columns 1 to 7.
        For i = 0 To Grid1_Col_n
            tpckno2 = tpckno2 & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, tpckno2)
        '基礎配置 
        tpckno2 = tpckno & "基礎配置" : tpckno2 = tpckno2 & Ele_k & ffu.Text & Ele_k & flv.Text
        PrintLine(11, tpckno2)
        '柱配置 
        tpckno2 = tpckno & "柱配置" : tpckno2 = tpckno2 & Ele_k & cfu.Text & Ele_k & cdx.Text & Ele_k & cdy.Text
        PrintLine(11, tpckno2)
        '梁配置 
        tpckno2 = tpckno & "梁配置"
        tpckno2 = tpckno2 & Ele_k & gfu_L.Text & Ele_k & glv_L.Text & Ele_k & gb_L.Text & Ele_k & gd_L.Text
        tpckno2 = tpckno2 & Ele_k & gfu_R.Text & Ele_k & glv_R.Text & Ele_k & gb_R.Text & Ele_k & gd_R.Text
        tpckno2 = tpckno2 & Ele_k & gfu_U.Text & Ele_k & glv_U.Text & Ele_k & gb_U.Text & Ele_k & gd_U.Text
        tpckno2 = tpckno2 & Ele_k & gfu_D.Text & Ele_k & glv_D.Text & Ele_k & gb_D.Text & Ele_k & gd_D.Text
        PrintLine(11, tpckno2)
        '最後に開いたファイルをクローズ 
        FileClose(11)

    End Sub

    ''' <summary>
    ''' After a confirmation, overwrites columns 1 to 7 of the target row and the text boxes from
    ''' Top_Copy_element_r.tmp, keeping the target's number in column 0, then calls Put_Data. The
    ''' target needs a non-blank number, and the copy file must exist, be non-empty and hold at
    ''' least two lines that are 区分番号 or 基礎配置.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        '貼付けする前にGrid1に前の要素のデータがあり、貼付け先のGrid1の欄が未記入の場合想定必須データが無いと判断する 
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(VB.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'コピーファイルが存在するか 
        Dim tpcNo As String = "Top_Copy_element_r.tmp"
        ' The same relative name the copy menu wrote is used here, so copy and paste both resolve
        ' it against the current directory.
        If Len(Dir(tpcNo)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '無論０じゃ無かったのは確かだが... 
        If FileLen(tpcNo) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        FileOpen(201, tpcNo, OpenMode.Input) 'No.201にオープン
        Dim ele_sz As Short = 20
        Dim ele() As Object
        ReDim ele(ele_sz)
        Dim ele_Line As String = ""
        Dim ele_mnm As String = ""
        Dim ele_r As String = ""
        Dim ele_sr As Short = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim bcnt As Integer
        bcnt = 0

        ' The first pass only counts header and foundation lines. A file from the copy menu has
        ' one of each, which gives 2.
        Do While Not EOF(201)
            '要素行の読込み 
            ele_Line = LineInput(201)
            '行を要素に分解
            ReDim ele(ele_sz)
            Line_Analysis_IO(ele_Line, ele, ele_sz)
            ele_mnm = ele(1)
            Select Case (ele_mnm)
                Case "区分番号"
                    bcnt = bcnt + 1
                Case "基礎配置"
                    bcnt = bcnt + 1
            End Select
        Loop

        '複数行要素が無かった場合
        If bcnt < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        Else
            ' Seeking to byte 1 rewinds the file so its first line, the copied 区分番号 record, can
            ' feed the prompt. ele(4) there is column 2 of the source row.
            Seek(201, 1)
            ele_Line = LineInput(201)
            ReDim ele(ele_sz)
            Line_Analysis_IO(ele_Line, ele, ele_sz)
            ele_mnm = ele(1)
            smsg = "< " & ele(4) & " >を上書き貼付けます。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' With YesNoCancel, both No and Cancel abort, and file 201 is closed before leaving.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                FileClose(201)
                Exit Sub
            End If
            '指定Gaid1行のデータの消去 
            'テキストボックスの消込
            Call Clr_Text(0) '区分番号を除く

            'データグリッドの貼付け 
            Seek(201, 1)
            '要素行の読込み 
            Do While Not EOF(201)
                ' The file was rewound just before this loop, so every record is read again from
                ' the first line.
                ele_Line = LineInput(201)
                '行を要素に分解
                ReDim ele(ele_sz)
                Line_Analysis_IO(ele_Line, ele, ele_sz)
                ele_mnm = ele(1)
                ele_r = ele(2)
                Select Case (ele_mnm)
                    Case "区分番号"
                        ' Column 0 is never written here, which is how the pasted row keeps its
                        ' own number. Rows are addressed through DataGrid1_Cell_Y, as in
                        ' Manual_Kutai_Get.
                        DataGridView1.Item(1, DataGrid1_Cell_Y).Value = ele(3)
                        DataGridView1.Item(2, DataGrid1_Cell_Y).Value = ele(4)
                        DataGridView1.Item(3, DataGrid1_Cell_Y).Value = ele(5)
                        DataGridView1.Item(4, DataGrid1_Cell_Y).Value = ele(6)
                        DataGridView1.Item(5, DataGrid1_Cell_Y).Value = ele(7)
                        DataGridView1.Item(6, DataGrid1_Cell_Y).Value = ele(8)
                        DataGridView1.Item(7, DataGrid1_Cell_Y).Value = ele(9)
                        znam.Text = "▽" & ele(5)
                    Case "基礎配置"
                        ffu.Text = ele(2) : flv.Text = ele(3)
                    Case "柱配置"
                        cfu.Text = ele(2) : cdx.Text = ele(3) : cdy.Text = ele(4)
                    Case "梁配置"
                        gfu_L.Text = ele(2) : glv_L.Text = ele(3) : gb_L.Text = ele(4) : gd_L.Text = ele(5)
                        gfu_R.Text = ele(6) : glv_R.Text = ele(7) : gb_R.Text = ele(8) : gd_R.Text = ele(9)
                        gfu_U.Text = ele(10) : glv_U.Text = ele(11) : gb_U.Text = ele(12) : gd_U.Text = ele(13)
                        gfu_D.Text = ele(14) : glv_D.Text = ele(15) : gb_D.Text = ele(16) : gd_D.Text = ele(17)
                End Select
            Loop
            FileClose(201)
            ' Put_Data runs only after a confirmed paste, and every early exit above skips it.
            Call Put_Data()
        End If
    End Sub

    ''' <summary>
    ''' Removes the current row after a Yes, naming it by column 0 and column 1 joined by two
    ''' spaces. A missing selection or the new-row placeholder is refused with a message.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click

        '削除対象物質名の表示 
        Dim ele As String = ""
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ele = VB.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & VB.Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

        smsg = "< " & ele & " >を切取ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
        End If

        ' Put_Data runs whether or not the user confirmed, but not when no valid row was selected.
        Call Put_Data()

    End Sub

End Class
