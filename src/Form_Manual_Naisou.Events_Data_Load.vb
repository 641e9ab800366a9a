' Builds the working screen for one estimating category. At load it derives every data-file path
' from Data_Dir and Add_Position, then loads the masters. It fills the item, compound-list and
' input-data grids from line-based .dat files, and it owner-draws the tab headers. Every reader
' uses file number 1 and closes it before the next reader opens, so these readers must not be
' nested. Load order matters: Get_InputData_List can repoint Data_path before Start_DataGridview1
' reads it, and Set_Koumoku_master sets mas_Koumoku_path, which Get_mas_Koumoku later reads.
Option Strict Off
Option Explicit On
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole start-up sequence. A master error shown after Get_Koj_Syu_master or
    ''' Get_Bui_nam_master ends the load early, so the grids, the tab names and the Starting_Flg
    ''' reset below are then never reached.
    ''' </summary>
    Private Sub Form_Manual_Naisou_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Add_Position = Add_Manual_StartingArgument
        If (screen_Input) Then Me.WindowState = FormWindowState.Maximized
        Menu_Rock_On()
        Menu_Rock_File(Me.Name)
        ' Taitol is also used as the caption of every message box shown during start-up.
        Taitol = Add_kbn_nam(Add_Position) & "積算"
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        ' These paths must be set before the loaders below, because each loader reads its file
        ' through these shared fields.
        Temp_Path_name_Header = tek_Data_nam(Add_Position)
        Data_path = Data_Dir & "\" & Temp_Path_name_Header & ".dat"
        Fukugou_List_path = Data_Dir & "\" & "FukGou_List.dat"
        Input_List_path = Data_Dir & "\" & Add_kbn_nam(Add_Position) & "_InputList.dat"
        Label_Add_koumoku.Text = Add_Koumoku_Function
        Get_Calc_Condition()
        Get_Koj_Kbn_master()
        ' A non-blank kbnsyu after the call is treated as the name of a faulty master. The empty
        ' initial value means "no problem".
        Dim kbnsyu As String = ""
        Get_Koj_Syu_master(kbnsyu)
        If Len(Trim(kbnsyu)) > 0 Then
            smsg = kbnsyu + "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The same kbnsyu variable is reused here. It is still blank at this point, because a
        ' non-blank value would already have ended the load.
        Get_Bui_nam_master((Add_Position + 1), kbnsyu)
        If Len(Trim(kbnsyu)) > 0 Then
            smsg = kbnsyu + "部位ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Get_Tani_master()
        Set_Koumoku_master()
        Add_List_master()
        If Tategu_n >= 0 Then Button_Tategu_List.Enabled = True
        If (Add_Position = 4) Then Button_Tategu_hen.Enabled = True
        Set_DataGrid_Format()
        ' Get_InputData_List must run before Start_DataGridview1. It can replace Data_path with
        ' the file whose row is marked ※, and Start_DataGridview1 then loads that file.
        Get_Fukugou_List()
        Get_InputData_List()
        Start_DataGridview1()
        ' The loop bound is inclusive, so the tab control needs at least mas_Bui_n + 1 pages.
        For j As Short = 0 To mas_Bui_n  '部位ﾏｽﾀｰを利用した部位タブ名の変更
            Me.TabControl1.TabPages(j).Text = mas_Bui_bui(j)
        Next
        ' Switching to owner drawing routes all header painting through TabControl1_DrawItem.
        Me.TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Cleared only when every step above has succeeded.
        Starting_Flg = False
    End Sub

    ''' <summary>
    ''' Reads Data_path into DataGridView1, then opens the first row. Only lines containing 区分番号
    ''' become rows. Parsed fields 0 and 3 to 8 fill grid columns 0 to 6, and fields 1 and 2 are not
    ''' shown.
    ''' </summary>
    Private Sub Start_DataGridview1()
        Dim Gyo As Short
        Dim Klm_max As Short = 20
        Dim Data(Klm_max) As Object
        Dim csv_Stream As String = ""
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path) > 0 Then

                FileOpen(1, Data_path, OpenMode.Input)
                Dim Kbn_No As String = ""
                Dim Klm1_Str As String = ""
                Dim Klm2_Str As String = ""
                Dim Klm3_Str As String = ""
                Dim Klm4_Str As String = ""
                Dim Klm5_Str As String = ""
                Dim Klm6_Str As String = ""
                Gyo = 0
                Do While Not EOF(1)
                    csv_Stream = LineInput(1)
                    If InStr(1, csv_Stream, "区分番号") Then
                        ' Re-dimensioning clears the array, so a short line cannot keep fields
                        ' left over from the previous line.
                        ReDim Data(Klm_max)
                        Line_Analysis_IO(csv_Stream, Data, Klm_max)
                        Kbn_No = Data(0)
                        Klm1_Str = Data(3)
                        Klm2_Str = Data(4)
                        Klm3_Str = Data(5)
                        Klm4_Str = Data(6)
                        Klm5_Str = Data(7)
                        Klm6_Str = Data(8)
                        ' A line with a blank field 0 is skipped without advancing Gyo, so the
                        ' grid row numbers stay contiguous.
                        If Len(Trim(Kbn_No)) > 0 Then
                            Me.DataGridView1.Rows.Add()
                            ' Gyo is the index of the row just added. It matches only while the
                            ' grid held no data rows before this loop.
                            Me.DataGridView1.Item(0, Gyo).Value = Kbn_No
                            Me.DataGridView1.Item(1, Gyo).Value = Klm1_Str
                            Me.DataGridView1.Item(2, Gyo).Value = Klm2_Str
                            Me.DataGridView1.Item(3, Gyo).Value = Klm3_Str
                            Me.DataGridView1.Item(4, Gyo).Value = Klm4_Str
                            Me.DataGridView1.Item(5, Gyo).Value = Klm5_Str
                            Me.DataGridView1.Item(6, Gyo).Value = Klm6_Str
                            ' A leading × greys out the whole row. Any other row gets the window
                            ' colour, with the key column (0) and column 3 tinted.
                            If Mid(Me.DataGridView1.Item(1, Gyo).Value, 1, 1) = "×" Then
                                Me.DataGridView1.Rows(Gyo).DefaultCellStyle.BackColor = Color.LightGray
                            Else
                                Me.DataGridView1.Rows(Gyo).DefaultCellStyle.BackColor = SystemColors.Window
                                Me.DataGridView1.Item(0, Gyo).Style.BackColor = Color.LightGreen
                                Me.DataGridView1.Item(3, Gyo).Style.BackColor = Color.LightCyan
                            End If
                            Gyo = Gyo + 1
                        End If
                    End If
                Loop
                FileClose(1)

            End If
        End If
        ' Called even when the file was missing or empty.
        Manual_Naisou_Development(Data_path)
        ' A current cell exists only if the grid has rows. In that case row 0 is selected and,
        ' when its key is non-blank, its item is loaded through Manual_Naisou_Get.
        If Me.DataGridView1.CurrentCellAddress.Y >= 0 Then
            Me.DataGridView1.Rows(0).Selected = True
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)
            DataGrid1_Cell_Y = 0
            Top_select = Trim(Me.DataGridView1.Item(0, 0).Value)
            If Len(Trim(Top_select)) > 0 Then Manual_Naisou_Get(Trim(Me.DataGridView1.Item(0, 0).Value), "")
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Recalculates every time the user switches tabs.
        Calc_Keisan()
    End Sub

    ''' <summary>
    ''' Paints each tab header with centred text. For the selected tab, the background follows
    ''' SelectedIndex: 0 to 4 yellow, 7 light green, 8 light blue, and any other index light salmon.
    ''' Unselected tabs are grey on white smoke, except that tabs 0 to 4 turn cyan when their grid
    ''' (101 to 105) has more than one row. For example, with tab 2 unselected and
    ''' DataGridView103.RowCount = 3, tab 2 is drawn cyan.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim titl As String = tabCtrl.TabPages(e.Index).Text

        Dim sBrush As Brush
        Dim bBrush As Brush

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            sBrush = Brushes.DarkBlue
            If Me.TabControl1.SelectedIndex < 5 Then
                bBrush = Brushes.Yellow
            ElseIf Me.TabControl1.SelectedIndex = 7 Then
                bBrush = Brushes.LightGreen
            ElseIf Me.TabControl1.SelectedIndex = 8 Then
                bBrush = Brushes.LightBlue
            Else
                bBrush = Brushes.LightSalmon
            End If
        Else
            sBrush = Brushes.Gray
            bBrush = Brushes.WhiteSmoke
            Select Case e.Index
                Case 0
                    ' RowCount includes any new-row placeholder, so "> 1" here means at least one
                    ' row beyond that single row.
                    If Me.DataGridView101.RowCount > 1 Then bBrush = Brushes.Cyan
                Case 1
                    If Me.DataGridView102.RowCount > 1 Then bBrush = Brushes.Cyan
                Case 2
                    If Me.DataGridView103.RowCount > 1 Then bBrush = Brushes.Cyan
                Case 3
                    If Me.DataGridView104.RowCount > 1 Then bBrush = Brushes.Cyan
                Case 4
                    If Me.DataGridView105.RowCount > 1 Then bBrush = Brushes.Cyan
            End Select
        End If
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The background is filled first so that the text is drawn on top of it.
        e.Graphics.FillRectangle(bBrush, e.Bounds)
        e.Graphics.DrawString(titl, e.Font, sBrush, e.Bounds, sf)
    End Sub

    Private Sub Add_List_master()

    End Sub
    ''' <summary>
    ''' Fills DataGridView301 columns 0 to 2 from FukGou_List.dat in the data folder. Lines whose
    ''' field 0 is blank are skipped. The method stops early with a message when the common-folder
    ''' label is blank.
    ''' </summary>
    Private Sub Get_Fukugou_List()
        If Len(Trim(Me.Label_Common_dir.Text)) <= 0 Then
            smsg = "共通データフォルダーが指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Dir(Fukugou_List_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Fukugou_List_path) > 0 Then

                FileOpen(1, Fukugou_List_path, OpenMode.Input)  '固定版（常に最新版を使用）
                Dim Klm_max As Short = 5
                Dim Data(Klm_max) As Object
                Dim csv_Stream As String = ""
                Dim Gyo As Integer = 0
                Do While Not EOF(1)
                    csv_Stream = LineInput(1)
                    ' Re-dimensioning clears the array, so the previous line's fields do not carry
                    ' into this line.
                    ReDim Data(Klm_max)
                    Line_Analysis_IO(csv_Stream, Data, Klm_max)
                    If Len(Trim(Data(0))) > 0 Then
                        Me.DataGridView301.Rows.Add()
                        Me.DataGridView301.Item(0, Gyo).Value = Data(0)
                        Me.DataGridView301.Item(1, Gyo).Value = Data(1)
                        Me.DataGridView301.Item(2, Gyo).Value = Data(2)
                        Gyo = Gyo + 1
                    End If
                Loop
                FileClose(1)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the input-data list and chooses the current data file. The default path is restored
    ''' first, then rows from the list file are added. A row whose field 3 is ※ becomes the current
    ''' file; if several rows are marked, the last one wins.
    ''' </summary>
    Private Sub Get_InputData_List()
        Dim InputData_Cell_Y As Integer = 0
        Temp_Path_name_Header = tek_Data_nam(Add_Position)
        Data_path = Data_Dir & "\" & Temp_Path_name_Header & ".dat"
        Dim Get_Selected_Data As Boolean = False
        If Len(Trim(Me.Label_Data_Dir.Text)) <= 0 Then
            smsg = "入力データフォルダーが指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If Len(Dir(Input_List_path, FileAttribute.Normal)) > 0 Then
                If FileLen(Input_List_path) > 0 Then

                    FileOpen(1, Input_List_path, OpenMode.Input)  '固定版（常に最新版を使用）
                    Dim Klm_max As Short = 5
                    Dim Data(Klm_max) As Object
                    Dim csv_Stream As String = ""
                    Dim Gyo As Integer = 0
                    Do While Not EOF(1)
                        csv_Stream = LineInput(1)
                        ReDim Data(Klm_max)
                        Line_Analysis_IO(csv_Stream, Data, Klm_max)
                        ' Rows with a blank field 1 are skipped, and Gyo does not advance for
                        ' them.
                        If Len(Trim(Data(1))) > 0 Then
                            Me.DataGridView501.Rows.Add()
                            ' Strips one leading backslash, but only from names longer than one
                            ' character. For example, "\A.dat" becomes "A.dat".
                            If Len(Data(0)) > 1 Then If Mid(Data(0), 1, 1) = "\" Then Data(0) = Mid(Data(0), 2)
                            Me.DataGridView501.Item(0, Gyo).Value = Data(0)
                            Me.DataGridView501.Item(1, Gyo).Value = Data(1)
                            Me.DataGridView501.Item(2, Gyo).Value = Data(2)
                            If Data(3) = "※" Then
                                If InStr(1, Me.DataGridView501.Item(0, Gyo).Value, ".dat") Then
                                    ' Keeps the text before ".dat", so "A.dat" gives the header
                                    ' "A" and Data_path becomes Data_Dir\A.dat.
                                    Temp_Path_name_Header = Mid(Me.DataGridView501.Item(0, Gyo).Value, 1, InStr(1, Me.DataGridView501.Item(0, Gyo).Value, ".dat") - 1)
                                Else
                                    Temp_Path_name_Header = Trim(Me.DataGridView501.Item(0, Gyo).Value)
                                End If
                                Data_path = Data_Dir & "\" & Temp_Path_name_Header & ".dat"
                                DataGridView501.CurrentCell = Me.DataGridView501.Rows(Gyo).Cells(0)
                                Current_Data.Text = Temp_Path_name_Header & ".dat"
                                InputData_Cell_Y = Gyo
                            End If
                            Gyo = Gyo + 1
                            Get_Selected_Data = True
                        End If
                    Loop
                    FileClose(1)

                End If
            End If
        End If

        ' Reached when the label was blank, the list file was missing or empty, or every line was
        ' skipped. A single default row for the current header is added instead.
        If Not Get_Selected_Data Then
            Me.DataGridView501.Rows.Add()
            Me.DataGridView501.Item(0, 0).Value = Temp_Path_name_Header & ".dat"
            Me.DataGridView501.Item(1, 0).Value = "○"
            Me.DataGridView501.Item(2, 0).Value = "ﾃﾞﾌｫﾙﾄ"
            Me.DataGridView501.CurrentCell = Me.DataGridView501.Rows(0).Cells(0)
        End If

        ' InputData_Cell_Y stays 0 unless a ※ row was found, so the first row is selected by
        ' default.
        Me.DataGridView501.Rows(InputData_Cell_Y).Selected = True
        Me.Current_Data.Text = Temp_Path_name_Header
        ' Writes the current file name into the title of tab 8, which must therefore exist.
        Me.TabControl1.TabPages(8).Text = "入力ﾃﾞｰﾀ" + "【 " + Me.Current_Data.Text + " 】"

    End Sub
    ''' <summary>
    ''' Stores the chosen file in the selected DataGridView301 row as a path relative to Common_Dir.
    ''' This happens only when the file lies under that folder, and only after a row has been
    ''' selected.
    ''' </summary>
    Private Sub Button_Fukugou_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fukugou_List.Click
        If DataGrid301_Cell_Y < 0 Then
            smsg = "行が選択されていません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        OpenFileDialog301.FileName = ""
        OpenFileDialog301.InitialDirectory = Common_Dir
        OpenFileDialog301.Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.dat)|*.dat"
        If (OpenFileDialog301.ShowDialog = DialogResult.OK) Then
            If (OpenFileDialog301.FileName.Length > 0) Then
                ' Slashes are normalised on both sides before the match. The relative part is then
                ' taken by dropping the length of Common_Dir plus "\" from the front. For example,
                ' Common_Dir "D:\c" with the file "D:\c\s\a.dat" gives "s\a.dat".
                If InStr(1, Replace(OpenFileDialog301.FileName, "\", "/"), Replace(Common_Dir & "\", "\", "/")) Then
                    DataGridView301.Item(0, DataGrid301_Cell_Y).Value = Mid(OpenFileDialog301.FileName, Len(Common_Dir & "\") + 1)
                    DataGridView301.Item(1, DataGrid301_Cell_Y).Value = "○"
                End If
            End If
        End If

        ' These checks run after the grid update. When the dialog is cancelled, FileName is still
        ' "", so the blank-name message is shown.
        If Len(Trim(OpenFileDialog301.FileName)) <= 0 Then
            smsg = "読込ﾌｧｲﾙ名が空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Dir(OpenFileDialog301.FileName, FileAttribute.Normal)) <= 0 Then
            smsg = "読込ﾌｧｲﾙ名が見あたりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If FileLen(OpenFileDialog301.FileName) <= 0 Then
            smsg = "読込ﾌｧｲﾙｻｲｽﾞが0以下です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Adds the chosen .dat file to DataGridView501 by file name only, after checking that it
    ''' exists and is not empty, and rejects a name already present in column 0.
    ''' </summary>
    Private Sub Button_inputData_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_inputData_List.Click
        If DataGrid501_Cell_Y < 0 Then
            smsg = "行が選択されていません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        OpenFileDialog501.FileName = ""
        OpenFileDialog501.InitialDirectory = Data_Dir
        OpenFileDialog501.Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.dat)|*.dat"
        If (OpenFileDialog501.ShowDialog = DialogResult.OK) Then
            If Len(Trim(OpenFileDialog501.FileName)) <= 0 Then
                smsg = "読込ﾌｧｲﾙ名が空白です。処理中止"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Len(Dir(OpenFileDialog501.FileName, FileAttribute.Normal)) <= 0 Then
                smsg = "読込ﾌｧｲﾙ名が見あたりません。処理中止"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If FileLen(OpenFileDialog501.FileName) <= 0 Then
                smsg = "読込ﾌｧｲﾙｻｲｽﾞが0以下です。処理中止"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If (OpenFileDialog501.FileName.Length > 0) Then
                Dim i, j As Short
                ' Scans backwards to the last "\" or "/" so that only the bare file name is kept.
                ' Exit For stops the scan after that first match from the end.
                For i = OpenFileDialog501.FileName.Length To 1 Step -1
                    If Mid(OpenFileDialog501.FileName, i, 1) = "\" Or Mid(OpenFileDialog501.FileName, i, 1) = "/" Then
                        Dim Temp_Insert_Data As String = Trim(Mid(OpenFileDialog501.FileName, i + 1))
                        ' Compares trimmed names against every row. A duplicate aborts the action
                        ' before any row is added.
                        For j = 0 To DataGridView501.RowCount - 1
                            If Trim(DataGridView501.Item(0, j).Value) = Temp_Insert_Data Then
                                smsg = "読込ﾌｧｲﾙ名が重複しています。処理中止"
                                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Next
                        Me.DataGridView501.Rows.Add()
                        ' Count - 2 addresses the row just added only when the grid keeps an empty
                        ' new-row placeholder as its last row.
                        j = Me.DataGridView501.Rows.Count - 2
                        Me.DataGridView501.Rows(j).Cells(0).Value = Temp_Insert_Data
                        Me.DataGridView501.Rows(j).Cells(1).Value = "○"
                        Me.DataGridView501.CurrentCell = Me.DataGridView501.Item(0, j)
                        Exit For
                    End If
                Next


            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sets mas_Koumoku_path to the category's copy in Data_Dir. When that copy is missing or
    ''' empty, it is seeded from Master_Dir, provided the master file exists and is non-empty. An
    ''' existing non-empty copy is left untouched.
    ''' </summary>
    Private Sub Set_Koumoku_master()

        mas_Koumoku_path = Data_Dir & "\" & Add_kbn_nam(Add_Position) & "_mas_Kou_Nam.dat"
        Dim Copy_Master As Boolean = False
        If Len(Dir(mas_Koumoku_path, FileAttribute.Normal)) <= 0 Then
            Copy_Master = True
        End If
        If Not Copy_Master Then
            If FileLen(mas_Koumoku_path) <= 0 Then
                Copy_Master = True
            End If
        End If
        If Copy_Master Then
            Dim Temp_mas_Kou_path As String = Master_Dir & "\" & Add_kbn_nam(Add_Position) & "_mas_Kou_Nam.dat"
            If Len(Dir(Temp_mas_Kou_path, FileAttribute.Normal)) > 0 Then
                If FileLen(Temp_mas_Kou_path) > 0 Then
                    FileCopy(Temp_mas_Kou_path, mas_Koumoku_path)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills List_mas with fields 2 to 5, joined by Ele_k, from every master line where Val(field
    ''' 0) equals In_bui_no and field 1 equals In_ksyu exactly. The method exits early only when
    ''' both keys are absent. If the file is missing, the list is not cleared and keeps its old
    ''' items.
    ''' </summary>
    Private Sub Get_mas_Koumoku(ByVal In_bui_no As Integer, ByVal In_ksyu As String)
        If In_bui_no < 0 And Len(Trim(In_ksyu)) <= 0 Then Exit Sub
        If Len(Dir(mas_Koumoku_path, FileAttribute.Normal)) > 0 Then
            If FileLen(mas_Koumoku_path) > 0 Then

                FileOpen(1, mas_Koumoku_path, OpenMode.Input)
                Dim csv_Stream As String
                Dim Klm_max As Short = 10
                Dim Data(Klm_max) As Object
                List_mas.Items.Clear()  '12/04/16 Add
                ' With Sorted on, entries appear alphabetically rather than in file order.
                List_mas.Sorted = True  '12/04/16 Add
                Do While Not EOF(1)
                    csv_Stream = LineInput(1)
                    ReDim Data(Klm_max)
                    Line_Analysis_IO(csv_Stream, Data, Klm_max)
                    'キーが一致する場合
                    If (Val(Data(0)) = In_bui_no) And (Data(1) = In_ksyu) Then
                        Dim Temp_Str As String = Data(2) & Ele_k & Data(3) & Ele_k & Data(4) & Ele_k & Data(5)
                        List_mas.Items.Add(Temp_Str)
                    End If
                Loop
                FileClose(1)
            End If
        End If

    End Sub

End Class
