' Links a colon-separated data file to readable names and writes the result to an output file. The
' user picks the input file and two folders, one holding Bui.cfg and one holding mas_Koj_Syu.dat;
' these fill a text box and two labels that Button1_Click reads later. Button1_Click loads both
' lookup files into parallel arrays. It then rewrites each input line whose first two fields are
' both found, and lists every processed line in ListBox1, marking unmatched ones with ×.
' Line_Analysis_Link splits on colons for both Bui.cfg and the input lines.
Partial Public Class Form_Manual_Link
    ''' <summary>
    ''' Title used for every message box this form shows.
    ''' </summary>
    Dim Taitol = "データリンク"

    Public Sub New()
        InitializeComponent()
        ' Button1_Click has no Handles clause, so this line is what makes Button1 run the link.
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    Private Sub Button_Master_Dir_Click(sender As Object, e As EventArgs) Handles Button_Master_Dir.Click
        '"ファイルを開く"ダイアログボックスを作成する
        Dim sfd As New System.Windows.Forms.OpenFileDialog()
        'はじめに「ファイル名」で表示される文字列を指定する
        sfd.FileName = "default.html"
        '[ファイルの種類]に表示されるフィルタを設定する
        'テキストファイルが表示されるようにする
        sfd.Filter =
"ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt"
        '何番目のフィルタを最初に選択するかを指定する
        sfd.FilterIndex = 2
        'タイトルを設定する
        sfd.Title = "開くファイルを選択してください"
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        sfd.RestoreDirectory = True
        '存在しないファイルの名前が指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        sfd.CheckFileExists = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        sfd.CheckPathExists = True

        '"ファイルを開く"ダイアログボックスを表示する
        If sfd.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            Console.WriteLine(sfd.FileName)
            ' Only a chosen file is taken; a cancelled dialog leaves both boxes as they were.
            inp_TextBox.Text = sfd.FileName
            ' The output box is reset to Data_Dir followed by a backslash each time an input file
            ' is chosen.
            Me.out_TextBox.Text = Data_Dir + "\"
        End If


    End Sub

    '*************************************************************************************************
    '       データー名称        : サブルーチン　Button1_Click
    '       関数内容            : リンク実行　リンクファイル（部位記号:ﾘﾝｸ区分:値…）の部位記号を Bui.cfg
    '                             （部位記号:部位名称）、ﾘﾝｸ区分を工種ﾏｽﾀｰ（mas_Koj_Syu.dat）の工種名称に
    '                             置換え、部位名称|工種名称|値… を出力ファイルに書く
    '*************************************************************************************************

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim Cfg_path As String = Label_BuiCFG_Dir.Text & "\Bui.cfg"
        Dim Kou_path As String = Label_KouMas_Dir.Text & "\mas_Koj_Syu.dat"
        Dim fn As String
        For Each fn In New String() {inp_TextBox.Text, Cfg_path, Kou_path}
            ' Dir returns an empty string when no matching file exists, so a missing file among
            ' the three stops the run before anything is opened or written.
            If Len(Dir(fn, FileAttribute.Normal)) <= 0 Then
                Call Msg_Box("<" & fn & ">が見当たりません。処理中止します。", Taitol)
                Exit Sub
            End If
        Next

        Dim Ele_n As Short = 30
        ' Ele_n of 30 gives 31 slots, indexes 0 to 30, and Line_Analysis_Link re-dimensions the
        ' array to this size on every call.
        Dim Ele(Ele_n) As Object
        ' Slot 0 of each lookup array stays unused, so a found entry always has an index of 1 or
        ' more.
        Dim Bui_kig(0) As String, Bui_nam(0) As String
        Dim Kou_kig(0) As String, Kou_nam(0) As String
        Dim n As Integer = 0
        FileOpen(1, Cfg_path, OpenMode.Input)
        ' Each Bui.cfg line adds its first field as the code and its second field as the name at
        ' the next index, in file order.
        While Not EOF(1)
            Call Line_Analysis_Link(LineInput(1), Ele, Ele_n)
            n = n + 1
            ReDim Preserve Bui_kig(n), Bui_nam(n)
            Bui_kig(n) = Ele(0)
            Bui_nam(n) = Ele(1)
        End While
        FileClose(1)
        ' n is reset so the second table also starts at index 1.
        n = 0
        FileOpen(1, Kou_path, OpenMode.Input)
        While Not EOF(1)
            ' Master lines are split by Line_Analysis_IO, and the third element is used as the
            ' code and the first as the name.
            Call Line_Analysis_IO(LineInput(1), Ele, Ele_n)
            n = n + 1
            ReDim Preserve Kou_kig(n), Kou_nam(n)
            Kou_kig(n) = Ele(2)
            Kou_nam(n) = Ele(0)
        End While
        FileClose(1)

        Dim buf As String
        Dim Bui As Integer, Kou As Integer, Out_n As Integer = 0, Err_n As Integer = 0
        ListBox1.Items.Clear()
        FileOpen(1, inp_TextBox.Text, OpenMode.Input)
        ' Output mode creates the output file or overwrites an existing one.
        FileOpen(2, out_TextBox.Text, OpenMode.Output)
        While Not EOF(1)
            buf = Trim(LineInput(1))
            If Len(buf) > 0 Then
                Call Line_Analysis_Link(buf, Ele, Ele_n)
                ' Searching from index 1 skips the empty slot 0. A miss returns -1, and when a
                ' code is duplicated the first one in file order wins.
                Bui = Array.IndexOf(Bui_kig, Ele(0), 1)
                Kou = Array.IndexOf(Kou_kig, Ele(1), 1)
                If Bui > 0 And Kou > 0 Then
                    ' The remaining fields start after both codes and their two colons. For
                    ' "A1:2:10:20" the start is 2+1+3=6, so "10:20" becomes "10", Ele_k, "20"
                    ' after the two names.
                    buf = Bui_nam(Bui) & Ele_k & Kou_nam(Kou) & Ele_k & Replace(Mid(buf, Len(Ele(0)) + Len(Ele(1)) + 3), ":", Ele_k)
                    PrintLine(2, buf)
                    Out_n = Out_n + 1
                Else
                    ' Unmatched lines are never written to the output file. They only appear in
                    ' the list with a × prefix and are counted.
                    buf = "×" & buf
                    Err_n = Err_n + 1
                End If
                ListBox1.Items.Add(buf)
            End If
        End While
        FileClose(2)
        FileClose(1)
        Call Msg_Box("リンクしました。出力 " & Out_n & " 行、対象外（×） " & Err_n & " 行", Taitol)
    End Sub

    '*************************************************************************************************
    '       データー名称        : サブルーチン　Msg_Box
    '       関数内容            : メツセージボックスを表示
    '       作成日の日付        : 2018/10/16
    '*************************************************************************************************

    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)


    End Sub

    '*************************************************************************************************
    '       データー名称        : サブルーチン　 Line_Analysis_Link
    '       関数内容            : 指定の文字以降のデーターを配列に格納
    '       作成日の日付        : 15/8/ 9
    '*************************************************************************************************

    Private Sub Line_Analysis_Link(ByRef in_Data As String, ByRef Ele_e() As Object, ByRef In_Ele_n As Short)
        '================================================================================================
        '   戻り値
        '      Ele_e()     : 切り分けた
        '   IN:DATA        :前のデータ文字列を入力
        '
        '================================================================================================

        Dim i As Integer
        Dim ww1 As String
        Dim ww2 As String

        Dim lng As Integer
        Dim ch1 As String
        Dim ip As Integer
        ww1 = Trim(in_Data)
        ' Re-dimensioning the ByRef array replaces the caller's array, so each call starts with
        ' every element Nothing and no field carries over from a previous line.
        ReDim Ele_e(In_Ele_n)
        lng = Len(ww1)
        If lng <= 0 Then
            Exit Sub
        End If

        ch1 = ":"
        ip = InStr(1, ww1, ch1)
        ' A line without a colon is returned whole in element 0, and the other elements stay
        ' Nothing.
        If ip <= 0 Then
            Ele_e(0) = ww1
            Exit Sub
        End If

        Dim jj As Integer
        jj = 0
        ' Each colon moves to the next element and other characters are appended to the current
        ' one, so "AB::C" gives "AB", Nothing, "C".
        For i = 1 To lng
            ww2 = Mid(ww1, i, 1)
            If ww2 = ch1 Then
                jj = jj + 1
            Else
                Ele_e(jj) = Ele_e(jj) & Mid(ww1, i, 1)
            End If
        Next i
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FolderBrowserDialog_Work_Dir.Description =
                "<Bui.cfg>のフォルダーを選択してください。"
        ' The dialog opens at the current folder only when the label is not blank, and Cancel
        ' leaves the label unchanged.
        If (Len(Trim(Label_BuiCFG_Dir.Text)) > 0) Then
            FolderBrowserDialog_Work_Dir.SelectedPath = Label_BuiCFG_Dir.Text
        End If
        If FolderBrowserDialog_Work_Dir.ShowDialog() =
            DialogResult.OK Then
            Label_BuiCFG_Dir.Text = FolderBrowserDialog_Work_Dir.SelectedPath
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' This dialog is shared with Button2, so its description is set again before each use.
        FolderBrowserDialog_Work_Dir.Description =
                "<工種ﾏｽﾀｰ>のフォルダーを選択してください。"
        If (Len(Trim(Label_KouMas_Dir.Text)) > 0) Then
            FolderBrowserDialog_Work_Dir.SelectedPath = Label_KouMas_Dir.Text
        End If
        If FolderBrowserDialog_Work_Dir.ShowDialog() =
            DialogResult.OK Then
            Label_KouMas_Dir.Text = FolderBrowserDialog_Work_Dir.SelectedPath
        End If
    End Sub
End Class
