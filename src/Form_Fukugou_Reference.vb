''' <summary>
''' Lets the user see and choose the common data folder shown in Label_Common_Dir. On load the path
''' is read from Kankyou_ca.dat in the current directory and then from Common_Dir_path.dat under
''' Data_Dir, each holding lines of the form key|path with the key 共通データフォルダー, so a value in the
''' second file replaces the first. Choosing a folder updates the label and Common_Dir, and closing
''' writes the label back to Common_Dir_path.dat. Menu_Rock_On runs on load and Menu_Rock_Off on
''' close.
''' </summary>
Public Class Form_Fukugou_Reference
    ''' <summary>
    ''' Path of Common_Dir_path.dat, set on load and reused on close to save the folder.
    ''' </summary>
    Dim Data_path As String

    Private Sub Form_Fukugou_Reference_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Menu_Rock_On()

        '共通データフォルダーのパスを取得する
        Dim Direct As String
        Direct = IO.Directory.GetCurrentDirectory
        ' 入力中の表示を半角英数にする
        ImeMode = ImeMode.Off

        Dim wfnamecnt As String

        If Len(Trim(Direct)) > 0 Then
            wfnamecnt = Direct & "\Kankyou_ca.dat"
        Else
            wfnamecnt = "Kankyou_ca.dat"
        End If

        Dim buf As String
        Dim wk As String

        buf = ""
        wk = ""
        Label_Common_Dir.Text = ""
        ' Dir returns an empty string when the file is missing, and empty files are skipped, so
        ' the label stays blank unless a matching line is found.
        If Len(Dir(wfnamecnt, FileAttribute.Normal)) > 0 Then
            ' ファイルが有る場合
            If FileLen(wfnamecnt) > 0 Then
                'OPEN
                FileOpen(1, wfnamecnt, OpenMode.Input)
                Do While Not EOF(1)
                    ' Read the file One Line at a time
                    buf = LineInput(1)
                    'パス名の取り出し
                    If InStr(1, buf, "|") <> 0 Then
                        ' Text before the first | is the key; everything after it, including any
                        ' further |, becomes the path, and later matching lines overwrite earlier
                        ' ones.
                        wk = Mid(buf, 1, InStr(1, buf, "|") - 1)
                        If wk <> "共通データフォルダー" Then
                            Continue Do
                        End If
                        Label_Common_Dir.Text = Mid(buf, InStr(1, buf, "|") + 1)
                    End If
                Loop
                FileClose(1)
            End If
        End If

        'ディフォルトの共通データフォルダー
        Data_path = Data_Dir + "\Common_Dir_path.dat"

        '保存データが存在する場合→格納
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            ' ファイルが有る場合
            If FileLen(Data_path) > 0 Then
                'OPEN
                FileOpen(1, Data_path, OpenMode.Input)
                Do While Not EOF(1)
                    ' Read the file One Line at a time
                    buf = LineInput(1)
                    'パス名の取り出し
                    If InStr(1, buf, "|") <> 0 Then
                        wk = Mid(buf, 1, InStr(1, buf, "|") - 1)
                        If wk <> "共通データフォルダー" Then
                            Continue Do
                        End If
                        Label_Common_Dir.Text = Mid(buf, InStr(1, buf, "|") + 1)
                    End If
                Loop
                FileClose(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' File number 1 is free here because both reads close it; the file is rewritten on every
    ''' close, even when no folder was chosen.
    ''' </summary>
    Private Sub Form_Fukugou_Reference_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        'OPEN
        FileOpen(1, Data_path, OpenMode.Output)
        'パス保存
        PrintLine(1, "共通データフォルダー" & "|" & Label_Common_Dir.Text)
        'CLOSE
        FileClose(1)
        Call Menu_Rock_Off()
    End Sub

    Private Sub Button_Common_Dir_Click(sender As Object, e As EventArgs) Handles Button_Common_Dir.Click
        ' 共通データフォルダー
        FolderBrowserDialog_Common_Dir.Description = "共通データフォルダーを選択してください。"
        ' Opens the dialog at the current folder when one is set; Common_Dir changes only when the
        ' user confirms with OK.
        If Len(Trim(Label_Common_Dir.Text)) > 0 Then
            FolderBrowserDialog_Common_Dir.SelectedPath = Label_Common_Dir.Text
        End If
        If FolderBrowserDialog_Common_Dir.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label_Common_Dir.Text = FolderBrowserDialog_Common_Dir.SelectedPath
            Common_Dir = Label_Common_Dir.Text
        End If
    End Sub
End Class
