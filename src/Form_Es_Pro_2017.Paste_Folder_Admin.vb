' Adds to the form a paste command that copies a source folder into the current data folder, the
' admin and exit menu handlers, checkbox handlers that copy four screen options into flags, and a
' helper that closes one named sub-form. Paste reads the source path from a temp file and checks
' that both folders exist. It then asks the user to confirm and copies the tree through
' CopyDirectory. Last, it loads the first line of the destination's data file into the current
' grid row.
Partial Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

#Region "插入"
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 貼付けToolStripMenuItem.Click

        Dim File_Path_del As String
        ' The destination is the folder shown in the label, trimmed of spaces. Dir returns an
        ' empty string when nothing matches, which stops the paste before any file is touched.
        File_Path_del = Trim(Label_Data_Dir.Text) 'folder path delection exsist or not
        If Dir(File_Path_del, FileAttribute.Directory) = "" Then
            MsgBox("コピー先<" & File_Path_del & ">フォルダは存在しません。") '---------- Folder does not exist
            Exit Sub
        End If
        Dim File_Path_copy As String
        ' The source folder path is the first line of this temp file. The file is opened by a
        ' relative name, so it is looked up in the current working directory.
        File_Path_copy = "Data_Copy_element.tmp"
        FileOpen(1, File_Path_copy, OpenMode.Input)
        File_Path_copy = LineInput(1)
        FileClose(1)
        If Dir(File_Path_copy, FileAttribute.Directory) = "" Then
            MsgBox("コピー元<" & File_Path_copy & ">フォルダは存在しません。") '---------- Folder does not exist
            Exit Sub
        End If

        smsg = "<" & File_Path_copy & ">を" & vbCrLf & "<" & File_Path_del & ">へコピーします。" & vbCrLf & "同名ファイルは上書きされます。" & vbCrLf & "実行しますか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes runs the copy. No and Cancel both fall through to the stop message.
        If ans = MsgBoxResult.Yes Then
            ' Overwrite is passed as True, so same-named files in the destination are replaced, as
            ' the prompt warns.
            CopyDirectory(File_Path_copy, File_Path_del, True)
            Dim DataFileName As String
            ' After the copy, the data file inside the destination folder is read to refresh the
            ' grid. A missing or zero-length file skips this and goes straight to the end message.
            DataFileName = Label_Data_Dir.Text & "\" & Data_nam_path
            If Len(Dir(DataFileName, FileAttribute.Normal)) > 0 Then
                If FileLen(DataFileName) > 0 Then
                    FileOpen(1, DataFileName, OpenMode.Input)
                    Try
                    Dim retLineCount As Short = 20
                    Dim retTokens(retLineCount) As Object
                    File_Path_copy = LineInput(1)
                    ' Only the file's first line is read, and it is parsed only if it holds the |
                    ' separator. Any other line leaves the grid unchanged.
                    If (InStr(1, File_Path_copy, "|") <> 0) Then
                        ReDim retTokens(retLineCount)
                        Line_Analysis_IO(File_Path_copy, retTokens, retLineCount)
                        Dim n As Short
                        Dim lastCol As Short = 5
                        ' Tokens 1 to 4 fill columns 2 to 5 of the row holding the current cell.
                        ' For example, n = 3 writes retTokens(2) into column 3.
                        For n = 2 To lastCol
                            DataGridView1.Item(n, DataGridView1.CurrentCellAddress.Y).Value = retTokens(n - 1)
                        Next n
                    End If
                    Finally
                    ' Closing in Finally frees file number 1 even if parsing or the grid update
                    ' throws.
                    FileClose(1)
                    End Try
                End If
            End If
            MsgBox("コピー終了しました。") '--------------- End
        Else
            smsg = "処理中止"                     '----------- Processing stop
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The two-argument form copies without replacing files that already exist in the destination.
    ''' </summary>
    Private Shared Sub CopyDirectory(ByVal stSourcePath As String, ByVal stDestPath As String)
        ' 上書き無しの関数を呼ぶ
        CopyDirectory(stSourcePath, stDestPath, False)
    End Sub
    ''' <summary>
    ''' Copies the files at this level, then calls itself for each subfolder, so the whole tree is
    ''' copied. Nothing is deleted, so destination files and folders absent from the source stay as
    ''' they are.
    ''' </summary>
    Private Shared Sub CopyDirectory(ByVal stSourcePath As String, ByVal stDestPath As String, ByVal bOverwrite As Boolean)
        '-------------------------------------------------------
        '   機能    : ディレクトリのコピー
        '
        '   引数    : String stSouceDir～コピー元
        '             String stDestPath～コピー先
        '             Boolean bOverwrite～上書き可能
        '
        '   戻り値  : なし
        '-------------------------------------------------------
        ' コピー先が無い場合は、それも作成していく
        If (System.IO.Directory.Exists(stDestPath) = False) Then
            System.IO.Directory.CreateDirectory(stDestPath)
            ' The new folder takes the source folder's attributes, such as hidden or read-only.
            System.IO.File.SetAttributes(stDestPath, System.IO.File.GetAttributes(stSourcePath))
            ' A freshly created folder has no files, so forcing True changes nothing at this
            ' level. The flag is still passed down, so everything below a newly created folder is
            ' copied with overwrite. For example, with False, if an existing destination lacks
            ' subfolder B, then B is created and B's contents are copied with True.
            bOverwrite = True
        End If
        '上書きあり（上書きを許可してコピーする）か下書きなし（ファイルが存在しない時のみコピー）か
        If bOverwrite Then
            Dim stFiles() As String = System.IO.Directory.GetFiles(stSourcePath)
            '最上位階層にあるすべてのファイルに対し
            For Each stSourceFileName As String In stFiles
                Dim stDestFileName As String = _
                    System.IO.Path.Combine(stDestPath, _
                                            System.IO.Path.GetFileName(stSourceFileName))
                'コピー先に同名ファイルで存在する場合は、上書きで書き込み
                System.IO.File.Copy(stSourceFileName, stDestFileName, True)
            Next stSourceFileName
        Else
            Dim stFiles() As String = System.IO.Directory.GetFiles(stSourcePath)
            '最上位階層にあるすべてのファイルに対し
            For Each stSourceFileName As String In stFiles
                Dim stDestFileName As String = _
                    System.IO.Path.Combine(stDestPath, _
                                            System.IO.Path.GetFileName(stSourceFileName))
                'コピー先に同名ファイルが存在しない場合のみコピー
                If (System.IO.File.Exists(stDestFileName) = False) Then
                    System.IO.File.Copy(stSourceFileName, stDestFileName, False)
                End If
            Next stSourceFileName
        End If

        '上では最上位階層にあるファイルしかコピーしていない
        '下位に対してはこの関数を各々実行して対応する

        'コピー元にあるすべてのディレクトリに対し
        For Each stDirName As String In System.IO.Directory.GetDirectories(stSourcePath)
            '各々のディレクトリのコピー先となる絶対パスを作成
            Dim stDestDirName As String = _
                System.IO.Path.Combine(stDestPath, _
                                        System.IO.Path.GetFileName(stDirName))
            '各々のディレクトリに対し、この関数を実行
            CopyDirectory(stDirName, stDestDirName, bOverwrite)
        Next stDirName
    End Sub
#End Region

#Region "Screen_Input, Output, BuildDB and KoteiHensu_Area Selection"
    Private Sub Screen_Input_Check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles screen_Input_Check.CheckedChanged
        ' The colon-joined Else makes this an ordinary If/Else, so the flag follows the box's
        ' checked state both ways.
        If screen_Input_Check.Checked = True Then
            screen_Input = True : Else : screen_Input = False
        End If
    End Sub
    Private Sub Screen_Output_Check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles screen_Output_Check.CheckedChanged
        ' Same mirroring, for the output option.
        If screen_Output_Check.Checked = True Then
            Screen_Output = True : Else : Screen_Output = False
        End If
    End Sub
    Private Sub Screen_BuildDB_Check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles screen_BuildDB_Check.CheckedChanged
        ' Same mirroring, for the database build option.
        If screen_BuildDB_Check.Checked = True Then
            screen_BuildDB = True : Else : screen_BuildDB = False
        End If
    End Sub
    Private Sub Koteihensuu_Area_Check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles koteihensuu_Area_Check.CheckedChanged
        ' Same mirroring, for the fixed-variable area option.
        If koteihensuu_Area_Check.Checked = True Then
            koteihensuu_Area = True : Else : koteihensuu_Area = False
        End If
    End Sub
#End Region

#Region "管理者ﾒﾆｭｰ"
    ''' <summary>
    ''' Show opens the user information form without waiting and returns at once, so this handler
    ''' does nothing more.
    ''' </summary>
    Private Sub 管理者ﾒﾆｭｰToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 管理者ﾒﾆｭｰToolStripMenuItem.Click
        '-------------------------------------------------------
        '   機能    : 管理者ﾒﾆｭｰの為に暦デ-ＴにLOGIN
        '
        '   引数    : なし
        '
        '   戻り値  : なし
        '-------------------------------------------------------
        Form_user_information.Show()

    End Sub
#End Region

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        smsg = "プログラムを終了しますか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' ans holds a DialogResult that is compared with MsgBoxResult values. Yes and No share the
        ' same numbers in both enums, so only Yes closes the form, while No and Cancel leave it
        ' open.
        If ans = MsgBoxResult.Yes Then
            Me.Close()
        ElseIf ans = MsgBoxResult.No Then
            '通常処理
        Else
            Exit Sub
        End If
    End Sub

#Region "Sub Active_Form_Close_all()"
    Private Sub Active_Form_Close_all()
        ' The first line of this file names the sub-form to close.
        Dim File_Path As String = Data_Dir & "\Temp\Menu_Rock_File.tmp"

        ' The name stays empty when the file is missing or zero-length, so no Case matches and
        ' nothing is closed.
        Dim NameOfForm As String = ""
        If Len(Dir(File_Path, FileAttribute.Normal)) > 0 Then
            If FileLen(File_Path) > 0 Then
                FileOpen(1, File_Path, OpenMode.Input)
                NameOfForm = LineInput(1)
                FileClose(1)
            End If
        End If

        ' Only the one named form is closed, and only if it is visible. A name not listed here is
        ' ignored.
        Select Case NameOfForm
            Case "Form_Fnd_Ele"
                If Form_Fnd_Ele.Visible Then Form_Fnd_Ele.Close()
            Case "Form_Col_Ele"
                If Form_Col_Ele.Visible Then Form_Col_Ele.Close()
            Case "Form_Gir_Ele"
                If Form_Gir_Ele.Visible Then Form_Gir_Ele.Close()
            Case "Form_Gmas_Ele"
                If Form_Gmas_Ele.Visible Then Form_Gmas_Ele.Close()
            Case "Form_Slb_Ele"
                If Form_Slb_Ele.Visible Then Form_Slb_Ele.Close()
            Case "Form_Cig_Ele"
                If Form_Cig_Ele.Visible Then Form_Cig_Ele.Close()
            Case "Form_Flo_Ele"
                If Form_Flo_Ele.Visible Then Form_Flo_Ele.Close()
            Case "Form_Wpl_Ele"
                If Form_Wpl_Ele.Visible Then Form_Wpl_Ele.Close()
            Case "Form_Wal_Ele"
                If Form_Wal_Ele.Visible Then Form_Wal_Ele.Close()
            Case "Form_Manual_Rc"
                If Form_Manual_Rc.Visible Then Form_Manual_Rc.Close()
            Case "Form_RcKobetu_Fnd"
                If Form_RcKobetu_Fnd.Visible Then Form_RcKobetu_Fnd.Close()
            Case "Form_RcKobetu_Col"
                If Form_RcKobetu_Col.Visible Then Form_RcKobetu_Col.Close()
            Case "Form_RcKobetu_Gir"
                If Form_RcKobetu_Gir.Visible Then Form_RcKobetu_Gir.Close()
            Case "Form_RcKobetu_Slb"
                If Form_RcKobetu_Slb.Visible Then Form_RcKobetu_Slb.Close()
            Case "Form_RcKobetu_Wpl"
                If Form_RcKobetu_Wpl.Visible Then Form_RcKobetu_Wpl.Close()

            Case "Form_Manual_Tekkotu"
                If Form_Manual_Tekkotu.Visible Then Form_Manual_Tekkotu.Close()
            Case "Form_SKobetu_Col"
                If Form_SKobetu_Col.Visible Then Form_SKobetu_Col.Close()
            Case "Form_SKobetu_Gir"
                If Form_SKobetu_Gir.Visible Then Form_SKobetu_Gir.Close()

            Case "Form_Manual_Naisou"
                If Form_Manual_Naisou.Visible Then Form_Manual_Naisou.Close()
        End Select
    End Sub
#End Region

End Class
