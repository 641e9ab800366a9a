' Startup code for the form. It stops a second running copy, reads Kankyou_ca.dat lines of the
' form key|value into labels, combo boxes and shared fields, and copies the folder labels into the
' shared folder variables. It then checks each configured folder and the text editor and warns for
' each one that is blank or missing. Next it fills the grid, sets up the fixed category arrays and
' the master data, and enables menus by user rights. Set_Current_Dir reads Label_Work_Dir and
' Data_Dir, so both must be set before each call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Friend Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    Private Sub Form_Es_Pro_2017_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any other running process with the same name counts as a second copy. End stops this
        ' copy at once, before any settings are loaded, and FormClosed does not run to save them.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("多重起動はできません。")
            End
        End If


        ' Defaults. The settings file fills Combo_Dxf_typ and Dxf_mk, not these fields, so these
        ' values stay as set here.
        Dxf_typ = "JWW"
        Dxf_moj_kankaku = 0.5
        Prog_mode = "CA"
        Dim cur_path As String
        cur_path = Directory.GetCurrentDirectory()
        ' If the current directory comes back blank, the bare file name is used and resolves
        ' relative to the process.
        If Len(Trim(cur_path)) > 0 Then
            Kankyou_path = cur_path & "\Kankyou_ca.dat"
        Else
            Kankyou_path = "Kankyou_ca.dat"
        End If

        Dim Buf_line As String = ""
        Dim Buf_Item_Name As String = ""

        ' The labels are cleared so that a key missing from the file leaves its folder blank,
        ' which the checks below report as not set.
        Label_Work_Dir.Text = ""
        Label_Data_Dir.Text = ""
        Label_Master_Dir.Text = ""
        Label_Common_Dir.Text = ""

        ' These flags stay True unless the file holds a matching key.
        screen_Input = True
        screen_Output = True
        screen_BuildDB = True

        koteihensuu_Area = True

        Combo_Dxf_typ.Items.Add("JWW")
        Combo_Dxf_typ.Items.Add("JWC")

        Combo_Add_Koumoku.Items.Add("項目自動追加する")
        Combo_Add_Koumoku.Items.Add("項目自動追加しない")
        Add_Koumoku_Function = "項目自動追加する"

        ' -1 means no row is chosen. The selection block after Set_DataGridView runs only when
        ' this is 0 or more.
        DataGrid1_Cell_Y = -1

        ' Reading is skipped when the file is absent or zero bytes, so the defaults above remain.
        If Len(Dir(Kankyou_path, vbNormal)) > 0 Then
            If FileLen(Kankyou_path) > 0 Then
                ' File number 1 is also used by Set_Current_Dir. Finally closes it here before
                ' that method is first called.
                FileOpen(1, Kankyou_path, OpenMode.Input) ' ファイルをオープン
                Try
                Do Until EOF(1)
                    ' The whole line is read, so a value containing a comma stays in one piece.
                    Buf_line = LineInput(1)
                    ' Lines without a separator are skipped.
                    If InStr(1, Buf_line, "|") = 0 Then
                        '区切り文字なし
                    Else
                        ' The key is the text before the first "|" and the value is all text after
                        ' it, so a value may contain "|". For example, "作業フォルダー|D:\Work" sets
                        ' Label_Work_Dir to D:\Work. Unknown keys match no Case and are ignored.
                        ' For a repeated key, the last line wins.
                        Buf_Item_Name = Mid(Buf_line, 1, InStr(1, Buf_line, "|") - 1)
                        Select Case Buf_Item_Name
                            Case "作業フォルダー"
                                Label_Work_Dir.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "データフォルダー"
                                Label_Data_Dir.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "マスターフォルダー"
                                Label_Master_Dir.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "共通データフォルダー"
                                Label_Common_Dir.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "テキストエディター"
                                Label_textEditer.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "ＤＸＦフォルダー"
                                Label_Dxf_dir.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "ＤＸＦタイプ"
                                Combo_Dxf_typ.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "ＤＸＦ文字間隔"
                                Dxf_mk.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "項目自動追加"
                                Combo_Add_Koumoku.Text = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "最終日付"
                                Last_Date = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "ユーザＩＤ"
                                user_id_check = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "手拾い画面"
                                ' The text must convert to Boolean, such as "True" or "False".
                                ' Anything else throws, and FileClose still runs in Finally.
                                screen_Input = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "演算出力画面"
                                screen_Output = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "3DB画面"
                                screen_BuildDB = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                            Case "代入変数エリア"
                                koteihensuu_Area = Mid(Buf_line, InStr(1, Buf_line, "|") + 1)
                        End Select
                    End If
                Loop
                Finally
                FileClose(1)
                End Try
            End If
        End If

        ' The shared fields take the loaded values only after the whole file has been read.
        Data_Dir = Label_Data_Dir.Text
        Master_Dir = Label_Master_Dir.Text
        Common_Dir = Label_Common_Dir.Text
        textEditer = Label_textEditer.Text
        Dxf_Dir = Label_Dxf_dir.Text

        screen_Input_Check.Checked = screen_Input
        screen_Output_Check.Checked = screen_Output
        screen_BuildDB_Check.Checked = screen_BuildDB
        koteihensuu_Area_Check.Checked = koteihensuu_Area

        ' This must come after Data_Dir is set above, because it writes Data_Dir to the file in
        ' the work folder.
        Call Set_Current_Dir()

        Dim err_flg As Boolean
        err_flg = False

        ' A blank folder only warns. A folder that is set but does not exist also sets err_flg,
        ' which stops the master data loads further down.
        If Len(Trim(Label_Work_Dir.Text)) > 0 Then
            If Directory.Exists(Trim(Label_Work_Dir.Text)) = False Then
                MsgBox("作業ﾌｫﾙﾀﾞｰ<" & Label_Work_Dir.Text & ">が見つかりません。" & vbCrLf & "環境設定にて作業ﾌｫﾙﾀﾞｰを指定してください。")
                err_flg = True
            End If
        Else
            MsgBox("環境設定にて作業ﾌｫﾙﾀﾞｰを指定してください。")
        End If

        If Len(Trim(Label_Data_Dir.Text)) > 0 Then
            If Directory.Exists(Trim(Label_Data_Dir.Text)) = False Then
                MsgBox("物件ﾌｫﾙﾀﾞｰ<" & Label_Data_Dir.Text & ">が見つかりません。" & vbCrLf & "物件選択にて作業物件を指定してください。")
                ' The label and Data_Dir fall back to the work folder, and that folder is
                ' written again by Set_Current_Dir.
                Label_Data_Dir.Text = Label_Work_Dir.Text
                Data_Dir = Label_Data_Dir.Text
                Call Set_Current_Dir()
                err_flg = True
            End If
        Else
            MsgBox("起動後、物件選択にて作業物件を指定してください。")
        End If

        If Len(Trim(Label_Master_Dir.Text)) > 0 Then
            If Directory.Exists(Trim(Label_Master_Dir.Text)) = False Then
                MsgBox("ﾏｽﾀｰﾌｫﾙﾀﾞｰ<" & Label_Master_Dir.Text & ">が見つかりません。" & vbCrLf & "環境設定にてﾏｽﾀｰﾌｫﾙﾀﾞｰを指定してください。")
                err_flg = True
            End If
        Else
            MsgBox("環境設定にてﾏｽﾀｰﾌｫﾙﾀﾞｰを指定してください。")
        End If

        If Len(Trim(Label_Common_Dir.Text)) > 0 Then
            If Directory.Exists(Trim(Label_Common_Dir.Text)) = False Then
                MsgBox("共通ﾌｫﾙﾀﾞｰ<" & Label_Common_Dir.Text & ">が見つかりません。" & vbCrLf & "環境設定にて共通ﾌｫﾙﾀﾞｰを指定してください。")
                err_flg = True
            End If
        Else
            MsgBox("環境設定にて共通ﾌｫﾙﾀﾞｰを指定してください。")
        End If

        ' A missing editor warns but does not set err_flg, so master loading still goes ahead.
        If Len(Trim(Label_textEditer.Text)) > 0 Then
            If File.Exists(Trim(Label_textEditer.Text)) = False Then
                MsgBox("ﾃｷｽﾄｴﾃﾞｨﾀｰ<" & Trim(Label_textEditer.Text) & ">が見つかりません。" & vbCrLf & "環境設定にてﾃｷｽﾄｴﾃﾞｨﾀｰを指定してください。")
            End If
        Else
            MsgBox("環境設定にてﾃｷｽﾄｴﾃﾞｨﾀｰを指定してください。")
        End If

        Call Set_DataGridView()

        ' Columns 2, 3 and 4 of the chosen row give the name, presentation and customer. The row
        ' index is kept in Form_Calc_Addition_no.
        If DataGrid1_Cell_Y >= 0 Then
            DataGridView1.Rows.Item(DataGrid1_Cell_Y).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Item(0, DataGrid1_Cell_Y)
            Data_Nam = DataGridView1.Item(2, DataGrid1_Cell_Y).Value
            Data_Presentation = DataGridView1.Item(3, DataGrid1_Cell_Y).Value
            Data_Customer = DataGridView1.Item(4, DataGrid1_Cell_Y).Value

            Form_Calc_Addition_no = DataGrid1_Cell_Y
        End If

        Call Get_Running_Condition()

        HiroiGrid_Col_n = 9
        DaihenGrid_Col_n = 5

        ' New String(7) makes 8 elements, indexes 0 to 7, one for each category below. Each
        ' tek_Data_nam entry is the category name plus "_Input", so "鉄骨" gives "鉄骨_Input".
        Add_kbn_n = 7

        Add_kbn_nam = New String(Add_kbn_n) {}
        tek_Data_nam = New String(Add_kbn_n) {}
        Add_kbn_nam(0) = "ＲＣ"
        tek_Data_nam(0) = Add_kbn_nam(0) & "_Input"
        Add_kbn_nam(1) = "鉄骨"
        tek_Data_nam(1) = Add_kbn_nam(1) & "_Input"
        Add_kbn_nam(2) = "外装"
        tek_Data_nam(2) = Add_kbn_nam(2) & "_Input"
        Add_kbn_nam(3) = "内装"
        tek_Data_nam(3) = Add_kbn_nam(3) & "_Input"
        Add_kbn_nam(4) = "建具"
        tek_Data_nam(4) = Add_kbn_nam(4) & "_Input"
        Add_kbn_nam(5) = "外構"
        tek_Data_nam(5) = Add_kbn_nam(5) & "_Input"
        Add_kbn_nam(6) = "解体"
        tek_Data_nam(6) = Add_kbn_nam(6) & "_Input"
        Add_kbn_nam(7) = "その他"
        tek_Data_nam(7) = Add_kbn_nam(7) & "_Input"

        ' Built from index 4, so it is "建具_List".
        Tat_Data_nam = Add_kbn_nam(4) & "_List"

        Tategu_kbn_path = "Tategu_kbn.dat"

        ' ReDim with 4 gives indexes 0 to 4, and mas_Bui_nam gets a second dimension with one
        ' index, 0.
        mas_Bui_n = 4
        mas_Bui_nam_count = 0

        ReDim mas_Bui_bui(mas_Bui_n)
        ReDim mas_Bui_nam(mas_Bui_n, mas_Bui_nam_count)


        Call Get_Bui_master_Kutai()

        Call Set_kigou()

        ' The two master loads run only when every folder that was set exists.
        If err_flg = False Then
            Dim Kijun_RcKutai_Data_Dir As String
            Kijun_RcKutai_Data_Dir = ""
            Call Set_RcKutai_master(Kijun_RcKutai_Data_Dir)

            Call Set_SKutai_master(Kijun_RcKutai_Data_Dir)
        End If


        ' The menus stay enabled only when the value is exactly "All Ok".
        If Function_Restriction <> "All Ok" Then
            ToolStripMenuItem14.Enabled = False
            建物DBToolStripMenuItem.Enabled = False
        End If

        If Super_user = True Then
            管理者ﾒﾆｭｰToolStripMenuItem.Enabled = True
        Else
            管理者ﾒﾆｭｰToolStripMenuItem.Enabled = False
        End If

        Me.ImeMode = System.Windows.Forms.ImeMode.Off

    End Sub

    ''' <summary>
    ''' Overwrites the file named by Current_Dir inside the work folder with Data_Dir as a single
    ''' line. Nothing is written when the work folder label or Data_Dir is blank, or when the folder
    ''' does not exist. The existence test uses the untrimmed label, while the path is built from
    ''' the trimmed one.
    ''' </summary>
    Private Sub Set_Current_Dir()

        If Len(Trim(Label_Work_Dir.Text)) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(Data_Dir)) <= 0 Then
            Exit Sub
        End If

        If Directory.Exists(Label_Work_Dir.Text) = True Then
            Dim Path As String
            Path = Trim(Label_Work_Dir.Text) & "\" & Current_Dir
            ' Output mode truncates any earlier content. File number 1 must not already be open
            ' when this runs.
            FileOpen(1, Path, OpenMode.Output)
            PrintLine(1, Data_Dir)
            FileClose(1)
        End If
    End Sub
End Class
