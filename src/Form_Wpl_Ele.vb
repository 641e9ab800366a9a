' Edits a list of wall members, one row per member code, and keeps each member's values in its own
' temp file under Data_Dir\Temp. On load the list file is scanned to build the rows, and three
' master files are read into arrays that feed a pick list. Selecting a row, leaving the code box
' or leaving Copy_fu loads a member through Wpl_Ele_Get into the shared Wpl_* values and from
' there into the boxes. Put_data goes the other way, then rebuilds the list file from the temp
' files in row order. Closing the form saves the shown member, rebuilds the list file and deletes
' every Wpl_Ele_*.tmp.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class Form_Wpl_Ele
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Leading part of the window caption; Load appends Data_Dir and Data_Nam to it.
    ''' </summary>
    Dim Taitol As String = "壁ﾘｽﾄ"
    ''' <summary>
    ''' Full path of the list file that Load parses and Connection_Data replaces; it is set once in
    ''' Load and not changed afterwards.
    ''' </summary>
    Dim Data_path_Lst As String
    '------------------------------------------
    Dim List_no_Copy_fu As String = "" '2005/05/26
    ''' <summary>
    ''' Tells which box the master pick list serves: "Kain", "Zcon" or "Zwak". The Enter handlers of
    ''' those boxes set it, and Set_ListBox_Master and ListBox_mas_Click read it; any other value
    ''' leaves the list empty and makes clicks do nothing.
    ''' </summary>
    Dim Master_Potision As String = "" '2005/08/26

    ''' <summary>
    ''' Upper bound, not count, of mas_con_nam. Three non-blank lines in mas_Concrete.dat give 2 and
    ''' an array of 0 to 2. A missing or empty file leaves 0 and a single empty slot, which the pick
    ''' list skips as blank.
    ''' </summary>
    Dim mas_con_n As Integer
    Dim mas_con_nam() As String
    ''' <summary>
    ''' Same upper-bound rule as mas_con_n, for the lines of mas_Katawaku.dat that are listed while
    ''' Zwak has focus.
    ''' </summary>
    Dim mas_wak_n As Integer
    Dim mas_wak_nam() As String
    ''' <summary>
    ''' Same upper-bound rule as mas_con_n, for the lines of mas_SteelBar.dat that are listed while
    ''' Kai_n has focus.
    ''' </summary>
    Dim mas_bar_n As Integer
    Dim mas_bar_nam() As String

    ''' <summary>
    ''' Builds the member rows from the list file, stores the list path in the module, fills the two
    ''' combo boxes and loads the three master files. The steps are independent of one another,
    ''' except that the rows must exist before any handler saves, because every save rebuilds the
    ''' list file from the rows.
    ''' </summary>
    Private Sub Form_Ele_Wpl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' The caption reads Taitol, a full-width slash, Data_Dir, then Data_Nam in double angle
        ' brackets.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        Menu_Rock_On()

        Menu_Rock_File(Me.Name)

        ' Wpl_Ele_Lst_path is read here before Wpl_Ele_Development assigns it further down. The
        ' list path is therefore built from whatever the module field holds when the form loads,
        ' and afterwards the field holds this full path.
        Data_path_Lst = Data_Dir & "\" & Wpl_Ele_Lst_path

        Dim L0 As String
        L0 = ""
        Dim M As Short = 10
        ' Scratch array for Line_Analysis_IO with indexes 0 to 10; it is re-dimensioned before
        ' each call so no field from an earlier line remains in it.
        Dim fl5(M) As Object

        ' Parsing runs only when the list file exists and has bytes; otherwise the list starts
        ' empty.
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then

                FileOpen(1, Data_path_Lst, OpenMode.Input)
                Dim ff As String
                ff = ""
                Dim b0 As String
                b0 = ""
                Dim hh As String
                hh = ""
                Dim syu As String
                syu = ""
                ' The list file is the member blocks written by Wpl_Ele_Put, placed one after
                ' another. Each key is found anywhere in a line with InStr, and its value is kept
                ' in a local. A row is added or refreshed when the 壁厚 line arrives, using the
                ' values read up to that point.
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If InStr(1, L0, "部材符号") <> 0 Then
                        ReDim fl5(M)
                        Line_Analysis_IO(L0, fl5, M)
                        ff = fl5(0)
                    End If
                    If InStr(1, L0, "配筋タイプ") <> 0 Then
                        ReDim fl5(M)
                        Line_Analysis_IO(L0, fl5, M)
                        hh = fl5(2)
                    End If
                    If InStr(1, L0, "壁種別") <> 0 Then
                        ReDim fl5(M)
                        Line_Analysis_IO(L0, fl5, M)
                        syu = fl5(2)
                    End If
                    If InStr(1, L0, "壁厚") <> 0 Then
                        ReDim fl5(M)
                        Line_Analysis_IO(L0, fl5, M)
                        b0 = fl5(2)
                        ' Mode "New" appends without moving the selection. A code that already has
                        ' a row refreshes that row instead, so repeated blocks for one code still
                        ' give a single row.
                        Call List_no_Up(ff, b0, hh, "New")
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' Stores the full list path in the module field so that later loads see it.
        Call Wpl_Ele_Development(Data_path_Lst)

        Combo_typ.Items.Add("ダブル")
        Combo_typ.Items.Add("シングル")
        Combo_typ.Items.Add("チドリ")

        ' The first choice is a single space, which Put_data trims to an empty 壁種別 value.
        Combo_syu.Items.Add(" ")
        Combo_syu.Items.Add("一般壁")
        Combo_syu.Items.Add("耐震壁")
        Combo_syu.Items.Add("土圧壁")

        Dim mas_path As String
        mas_path = ""
        ' Reset before reading, so a missing master file still leaves a one-slot array for
        ' Set_ListBox_Master to loop over.
        mas_con_n = 0 : ReDim mas_con_nam(mas_con_n)
        mas_path = Data_Dir & "\mas_Concrete.dat"
        If Len(Dir(mas_path)) > 0 Then
            If FileLen(mas_path) > 0 Then
                FileOpen(1, mas_path, OpenMode.Input)
                ' The first pass only counts non-blank lines to size the array. Seek(1, 1) then
                ' rewinds to the first byte for a second pass that stores the same lines in file
                ' order. Blank lines are skipped in both passes, so the indexes stay contiguous.
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_con_n += 1
                Loop
                ' Turns the count into an upper bound. A file of only blank lines keeps 0.
                If mas_con_n > 0 Then mas_con_n -= 1
                ReDim mas_con_nam(mas_con_n)
                Dim i1 As Integer
                i1 = 0
                Seek(1, 1)
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_con_nam(i1) = L0 : i1 += 1
                Loop
                FileClose(1)
            End If
        End If
        ' Same two-pass read as the concrete master, into mas_wak_nam.
        mas_wak_n = 0 : ReDim mas_wak_nam(mas_wak_n)
        mas_path = Data_Dir & "\mas_Katawaku.dat"
        If Len(Dir(mas_path)) > 0 Then
            If FileLen(mas_path) > 0 Then
                FileOpen(1, mas_path, OpenMode.Input)
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_wak_n += 1
                Loop
                If mas_wak_n > 0 Then mas_wak_n -= 1
                ReDim mas_wak_nam(mas_wak_n)
                Dim i1 As Integer
                i1 = 0
                Seek(1, 1)
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_wak_nam(i1) = L0 : i1 += 1
                Loop
                FileClose(1)
            End If
        End If

        ' Same two-pass read as the concrete master, into mas_bar_nam.
        mas_bar_n = 0 : ReDim mas_bar_nam(mas_bar_n)
        mas_path = Data_Dir & "\mas_SteelBar.dat"
        If Len(Dir(mas_path)) > 0 Then
            If FileLen(mas_path) > 0 Then
                FileOpen(1, mas_path, OpenMode.Input)
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_bar_n += 1
                Loop
                If mas_bar_n > 0 Then mas_bar_n -= 1
                ReDim mas_bar_nam(mas_bar_n)
                Dim i1 As Integer
                i1 = 0
                Seek(1, 1)
                Do Until EOF(1)
                    L0 = LineInput(1)
                    If Len(Trim(L0)) > 0 Then mas_bar_nam(i1) = L0 : i1 += 1
                Loop
                FileClose(1)
            End If
        End If


    End Sub
    '*****************************************************
    Private Sub Form_Ele_Wpl_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saving must come before the deletion below, because Connection_Data builds the list file
        ' from the temp files that are then removed.
        Dim action As Object
        action = 0
        Call Put_data(action)
        Dim Data_path As String
        ' The wildcard matches every member temp file, and also Wpl_Ele_Work.tmp if it was not
        ' renamed. Kill with a pattern deletes all matches, and the Dir test avoids calling Kill
        ' when nothing matches.
        Data_path = Data_Dir & "\Temp\Wpl_Ele_*.tmp"
        If Len(Dir(Data_path)) > 0 Then
            Kill(Data_path)
        End If

        Menu_Rock_Off()

    End Sub
    ''' <summary>
    ''' Rebuilds the list file. For each row in display order, the non-blank lines of that member's
    ''' temp file are appended to Wpl_Ele_Work.tmp; a row whose temp file is missing or empty adds
    ''' nothing. File number 11 stays open for output while number 1 is opened for each member in
    ''' turn, so the two numbers must differ.
    ''' </summary>
    Private Sub Connection_Data()

        Dim Data_path_Out, Data_path_In As String
        Data_path_In = ""
        Data_path_Out = Data_Dir & "\Temp\Wpl_Ele_Work.tmp"
        FileOpen(11, Data_path_Out, OpenMode.Output)
        Dim i As Integer
        Dim CNT As Integer
        For i = 0 To List_no.Items.Count - 1
            Dim f0, fu As String
            ' Bfu_Leave limits codes to 10 characters and List_no_Up places the code first in each
            ' row, so the left 10 characters hold the code.
            fu = Microsoft.VisualBasic.Left(List_no.Items.Item(i), 10)
            If Len(Trim(fu)) > 0 Then
                ' The temp-file name comes from the same Set_Ident_Code call that Wpl_Ele_Put and
                ' Wpl_Ele_Get use, so the names match.
                Data_path_In = Data_Dir & "\Temp\Wpl_Ele_" & Set_Ident_Code(fu) & ".tmp"
                If Len(Dir(Data_path_In)) > 0 Then
                    If FileLen(Data_path_In) > 0 Then
                        FileOpen(1, Data_path_In, OpenMode.Input)
                        Do Until EOF(1)
                            f0 = LineInput(1)
                            If Len(Trim(f0)) > 0 Then
                                ' Blank lines are dropped, so the list file holds only key lines.
                                PrintLine(11, f0)
                            End If
                            CNT += 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next i
        ' The work file is closed before the checks below so that FileLen sees its full size and
        ' Rename can move it.
        FileClose(11)

        'read write 
        If Len(Dir(Data_path_Out)) > 0 Then
            ' A non-empty work file, or an empty list, replaces the list file. If nothing was
            ' written for listed members, the old list file stays as it was.
            If FileLen(Data_path_Out) > 0 Or List_no.Items.Count = 0 Then
                ' Rename raises an error when the target already exists, so the old list file is
                ' removed first.
                If Len(Dir(Data_path_Lst)) > 0 Then
                    Kill(Data_path_Lst)
                End If
                Rename(Data_path_Out, Data_path_Lst)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds or refreshes the row for code fu. A row matches when its first 10 characters, trimmed,
    ''' equal fu trimmed; a row starting "W1" followed by spaces matches fu " W1". A match is
    ''' rewritten in place as f1, one space, b0w, two spaces and hh, then selected. Without a match,
    ''' the boxes other than bfu are cleared and a new row is appended, which is selected unless
    ''' In_mod is "New". A blank fu changes nothing.
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef b0 As String, ByRef hh As String, ByRef In_mod As String)
        Dim f1, fd As String
        Dim b0w As String
        f1 = FixStr(fu, 10)
        b0w = FixStr(b0, 3)

        Dim i As Integer
        Dim Nam As String
        If Len(Trim(fu)) > 0 Then
            For i = 0 To List_no.Items.Count - 1
                If Len(Trim(List_no.Items.Item(i))) > 0 Then
                    Nam = ""
                    ' A row whose trimmed text is 10 characters or fewer is compared whole; longer
                    ' rows are cut to their first 10 characters.
                    If Len(Trim(List_no.Items.Item(i))) > 10 Then Nam = Microsoft.VisualBasic.Mid(List_no.Items.Item(i), 1, 10) Else Nam = List_no.Items.Item(i)
                    If Microsoft.VisualBasic.Trim(Nam) = Microsoft.VisualBasic.Trim(fu) Then
                        List_no.Items.Item(i) = f1 & " " & b0w & "  " & hh
                        List_no.SelectedIndex = i
                        Exit Sub
                    End If
                End If
            Next i

            ' bfu keeps its text, because Clr_Text blanks it only for flag 1. Callers that need
            ' the loaded values shown again call Set_Ele_Text afterwards, as the paste handler
            ' does.
            Call Clr_Text(0)

            If In_mod = "New" Then
                List_no.Items.Add(f1 & " " & b0w & "  " & hh)
            Else
                ' Items.Add returns the new row's index, so the row is added and selected in one
                ' step.
                List_no.SelectedIndex = List_no.Items.Add(f1 & " " & b0w & "  " & hh)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the trimmed contents of every box into the shared Wpl_* values, writes them to the
    ''' temp file for the code in bfu, then rebuilds the whole list file. Every save therefore reads
    ''' the temp file of every listed member.
    ''' </summary>
    Private Sub Put_data(ByRef action As Object)

        Wpl_Bfu = Trim(bfu.Text)
        Wpl_Rc_Typ = Trim(Combo_typ.Text)
        Wpl_Rc_Syu = Trim(Combo_syu.Text)
        Wpl_Rc_atu = Trim(atu.Text)
        Wpl_Bar_tk0 = Trim(tk0.Text)
        Wpl_Bar_tk1 = Trim(tk1.Text)
        Wpl_Bar_t_p = Trim(t_p.Text)
        Wpl_Bar_yk0 = Trim(yk0.Text)
        Wpl_Bar_yk1 = Trim(yk1.Text)
        Wpl_Bar_y_p = Trim(y_p.Text)
        Wpl_Bar_tk10 = Trim(tk10.Text)
        Wpl_Bar_tk11 = Trim(tk11.Text)
        Wpl_Bar_t_p10 = Trim(t_p10.Text)
        Wpl_Bar_yk10 = Trim(yk10.Text)
        Wpl_Bar_yk11 = Trim(yk11.Text)
        Wpl_Bar_y_p10 = Trim(y_p10.Text)

        Wpl_Bar_hbk = Trim(hbk.Text)
        Wpl_Bar_hbp = Trim(hbp.Text)
        Wpl_Bar_ktn = Trim(ktn.Text)
        Wpl_Bar_ktk = Trim(ktk.Text)
        Wpl_Bar_kyn = Trim(kyn.Text)
        Wpl_Bar_kyk = Trim(kyk.Text)
        Wpl_Bar_knn = Trim(knn.Text)
        Wpl_Bar_knk = Trim(knk.Text)
        Wpl_Bar_kai = Trim(Kai_n.Text)
        Wpl_Zcon = Trim(Zcon.Text)
        Wpl_Zwak = Trim(Zwak.Text)

        ' Wpl_Ele_Put reads the Wpl_* values assigned just above, so those assignments must come
        ' first. Its copy-source line is written from Copy_fu_Ele, which this method does not take
        ' from the Copy_fu box.
        Call Wpl_Ele_Put(Wpl_Bfu)
        ' Rebuilding after the write puts the values just saved into the list file.
        Call Connection_Data()

    End Sub

    ''' <summary>
    ''' Blanks every input box, and bfu only when Flg equals 1. With Option Strict Off the Object
    ''' flag is compared as a number, so callers pass 0 to keep the code and 1 after a delete.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)
        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        Combo_typ.Text = ""
        Combo_syu.Text = "" '2005/05/26
        atu.Text = ""
        tk0.Text = ""
        tk1.Text = ""
        t_p.Text = ""
        yk0.Text = ""
        yk1.Text = ""
        y_p.Text = ""
        tk10.Text = ""
        tk11.Text = ""
        t_p10.Text = ""
        yk10.Text = ""
        yk11.Text = ""
        y_p10.Text = ""
        hbk.Text = ""
        hbp.Text = ""
        ktn.Text = ""
        ktk.Text = ""
        kyn.Text = ""
        kyk.Text = ""
        knn.Text = ""
        knk.Text = ""
        Kai_n.Text = ""
        Zcon.Text = ""
        Zwak.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the shared Wpl_* values that Wpl_Ele_Get loaded. It clears first, so Copy_fu ends up
    ''' blank and bfu keeps its text; callers set bfu, not this method.
    ''' </summary>
    Private Sub Set_Ele_Text()
        Dim action As Object
        action = 0
        Call Clr_Text(action)

        Combo_typ.Text = Wpl_Rc_Typ
        Combo_syu.Text = Wpl_Rc_Syu '2005/05/26
        atu.Text = Wpl_Rc_atu
        tk0.Text = Wpl_Bar_tk0
        tk1.Text = Wpl_Bar_tk1
        t_p.Text = Wpl_Bar_t_p
        yk0.Text = Wpl_Bar_yk0
        yk1.Text = Wpl_Bar_yk1
        y_p.Text = Wpl_Bar_y_p
        tk10.Text = Wpl_Bar_tk10
        tk11.Text = Wpl_Bar_tk11
        t_p10.Text = Wpl_Bar_t_p10
        yk10.Text = Wpl_Bar_yk10
        yk11.Text = Wpl_Bar_yk11
        y_p10.Text = Wpl_Bar_y_p10

        hbk.Text = Wpl_Bar_hbk
        hbp.Text = Wpl_Bar_hbp
        ktn.Text = Wpl_Bar_ktn
        ktk.Text = Wpl_Bar_ktk
        kyn.Text = Wpl_Bar_kyn
        kyk.Text = Wpl_Bar_kyk
        knn.Text = Wpl_Bar_knn
        knk.Text = Wpl_Bar_knk
        Kai_n.Text = Wpl_Bar_kai
        Zcon.Text = Wpl_Zcon
        Zwak.Text = Wpl_Zwak

    End Sub

    ''' <summary>
    ''' Saves the member being shown before switching, because Wpl_Ele_Get overwrites the shared
    ''' values. Nothing is saved while bfu is empty. The handler then loads the code of the selected
    ''' row, or stops when no row is selected.
    ''' </summary>
    Private Sub List_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_no.Click

        If Len(Trim(bfu.Text)) > 0 Then
            Dim action As Object
            action = 0
            Call Put_data(action)
        End If

        If List_no.SelectedIndex < 0 Then Exit Sub

        ' bfu is filled before the load, so later saves go under this code.
        bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex), 10))
        Call Wpl_Ele_Get(bfu.Text)

        Call Set_Ele_Text()

    End Sub

    ''' <summary>
    ''' KeyDown runs before the list moves its selection, so the row above (38, Up) or below (40,
    ''' Down) is loaded ahead of the move. Like Click, this handler first saves the fields shown.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Only Up and Down save; other keys leave the files untouched.
        If (KeyCode = 38 Or KeyCode = 40) And Len(Trim(bfu.Text)) > 0 Then
            Dim action As Object
            action = 0
            Call Put_data(action)
        End If

        ' At the first row Up loads nothing, although the save above has already run.
        If KeyCode = 38 Then
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex - 1), 10))
                Call Wpl_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If

        ' At the last row Down loads nothing, in the same way.
        If KeyCode = 40 Then
            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex + 1), 10))
                Call Wpl_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
    End Sub

    Private Sub List_no_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons.Left is &H100000 and Right is &H200000, so integer division gives 1 for the
        ' left button and 2 for the right; only the right button opens the context menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            ' The menu opens at the cursor's screen position.
            Dim control_pos As Point = System.Windows.Forms.Control.MousePosition
            Me.ContextMenuStrip3.Show(control_pos)

        End If
    End Sub
    ''' <summary>
    ''' Remembers only the code of the selected row; nothing is read from disk until paste. If the
    ''' trimmed row is 10 characters or shorter, it is not taken and the code copied before stays.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If List_no.SelectedIndex < 0 Then Exit Sub
        If Len(Trim(List_no.Items.Item(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = Trim(Microsoft.VisualBasic.Mid(List_no.Items.Item(List_no.SelectedIndex), 1, 10))
        End If
    End Sub

    ''' <summary>
    ''' Loads the copied member's values and shows them under the current code in bfu, then
    ''' refreshes that member's row with the thickness and type now shown.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim mesg As String
        Dim taitl As String
        ' answer is a MsgBoxResult while MessageBox.Show returns a DialogResult. Option Strict Off
        ' converts between them, and Yes and No are 6 and 7 in both, so the comparisons below
        ' hold.
        Dim answer As MsgBoxResult
        taitl = "部材定義"
        ' A blank copy code only produces an information message.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            mesg = "コピー元が指定されていません。"
            answer = MessageBox.Show(mesg, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            mesg = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
            answer = MessageBox.Show(mesg, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Yes pastes; No and Cancel both end without changes.
            If answer = MsgBoxResult.Yes Then
                ' Wpl_Ele_Get also sets Wpl_Bfu to the copied code, but the next Put_data takes
                ' the code from bfu, so the values are saved under the current member.
                Call Wpl_Ele_Get(List_no_Copy_fu)
                Call Set_Ele_Text()
                Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")
                ' Shown again because List_no_Up clears the boxes when bfu is not yet in the list.
                Call Set_Ele_Text()
            ElseIf answer = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected member's temp file and its row, then clears every box, bfu included.
    ''' The list file is not rewritten here. The member drops out of it at the next Connection_Data,
    ''' which collects only codes that are still in the list.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim mesg As String
        Dim taitl As String
        Dim answer As MsgBoxResult
        taitl = "部材定義"
        Dim delfu As String
        delfu = ""
        ' delfu stays empty when no row is selected, which leads to the message branch.
        If List_no.SelectedIndex >= 0 Then delfu = Trim(Microsoft.VisualBasic.Left(List_no.Items.Item(List_no.SelectedIndex), 10))
        If Len(Trim(delfu)) <= 0 Then
            mesg = "削除符号が指定されていません。"
            answer = MessageBox.Show(mesg, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            mesg = "< " & delfu & " >を削除します。よろしいですか？"
            answer = MessageBox.Show(mesg, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If answer = MsgBoxResult.Yes Then
                Dim Tmp_path, f0 As String
                ' The name is built the same way as in Wpl_Ele_Put, so the member's own temp file
                ' is removed.
                Tmp_path = Data_Dir & "\Temp\Wpl_Ele_" & Set_Ident_Code(delfu) & ".tmp"
                If Len(Dir(Tmp_path)) > 0 Then
                    Kill(Tmp_path)
                End If

                List_no.Items.RemoveAt(List_no.SelectedIndex)
                Call Clr_Text(1)

            ElseIf answer = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows message with a single OK button and taitl as the caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub
    ''' <summary>
    ''' Saves the shown member before the code can be edited, because leaving bfu loads whatever
    ''' code is typed by then. SelectAll lets a new code replace the old one as soon as typing
    ''' starts.
    ''' </summary>
    Private Sub bfu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfu.Enter
        If Len(Trim(bfu.Text)) > 0 Then
            Dim action As Object
            action = 0
            Call Put_data(action)
        End If

        bfu.SelectAll()
    End Sub
    ''' <summary>
    ''' End (35) closes the form, which saves through FormClosed; Down (40) or Enter (13) moves to
    ''' Copy_fu.
    ''' </summary>
    Private Sub Bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 35 Then Me.Close()

        If KeyCode = 40 Or KeyCode = 13 Then
            Copy_fu.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Loads the typed code into the boxes and adds or refreshes its row. A blank code does
    ''' nothing. A code longer than 10 characters shows a message and stops, since rows keep the
    ''' code in their first 10 characters; Len counts characters, so a full-width character counts
    ''' as one.
    ''' </summary>
    Private Sub Bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub
        If Len(Trim(bfu.Text)) > 10 Then
            Dim message, Mtaitl As Object
            message = "半角10文字を超えています"
            Mtaitl = "区分入力"
            Call Msg_Box(message, Mtaitl)
            Exit Sub
        End If

        ' A code with no temp file loads as blank values, which gives an empty form for a new
        ' member.
        Call Wpl_Ele_Get(bfu.Text)
        Call Set_Ele_Text()

        Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")

    End Sub


    Private Sub Copy_fu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub
    ''' <summary>
    ''' Home (36) jumps to bfu and stops further checks. Up (38) goes back to bfu, and Down or Enter
    ''' go on to atu. Left (37) goes back only when the caret is at position 0, so inside the text
    ''' Left still moves the caret. The later boxes follow the same pattern.
    ''' </summary>
    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then bfu.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then '2005/05/26
            atu.Focus()
        End If
        If KeyCode = 37 Then '2005/05/26
            If Copy_fu.SelectionStart = 0 Then bfu.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A code typed here is loaded into the boxes as a template for the member in bfu. Set_Ele_Text
    ''' then clears Copy_fu, so the box is empty after the copy. The row for bfu is refreshed, but
    ''' nothing is written to disk until the next Put_data.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) > 0 Then
            Call Wpl_Ele_Get(Copy_fu.Text)
            Call Set_Ele_Text()
            Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")
        End If
    End Sub
    Private Sub Atu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles atu.Enter
        atu.SelectAll()
    End Sub
    Private Sub Atu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles atu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then Copy_fu.Focus()

        ' Down or Enter goes on to Combo_syu; Up and Left at position 0 go back to Copy_fu.
        If KeyCode = 40 Or KeyCode = 13 Then
            Combo_syu.Focus()
        End If
        If KeyCode = 37 Then
            If atu.SelectionStart = 0 Then Copy_fu.Focus()
        End If
    End Sub
    Private Sub Atu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles atu.Leave
        ' Leaving the thickness box or either combo rewrites bfu's row so the list shows the
        ' current 壁厚 and 配筋タイプ; 壁種別 is not part of the row.
        Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")
    End Sub
    ''' <summary>
    ''' Only Enter moves on to Combo_typ. Up and Down are left to the combo box to change its item,
    ''' and Left at position 0 goes back to atu.
    ''' </summary>
    Private Sub Combo_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_syu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 13 Then
            Combo_typ.Focus()
        End If
        If KeyCode = 37 Then
            If Combo_syu.SelectionStart = 0 Then atu.Focus()
        End If
    End Sub
    Private Sub Combo_syu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_syu.Leave
        Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")
    End Sub
    ''' <summary>
    ''' As with Combo_syu, only Enter moves forward, here to tk0. Left at position 0 goes back to
    ''' Combo_syu.
    ''' </summary>
    Private Sub Combo_typ_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 13 Then
            tk0.Focus()
        End If
        If KeyCode = 37 Then
            If Combo_typ.SelectionStart = 0 Then Combo_syu.Focus()
        End If
    End Sub
    Private Sub Combo_typ_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_typ.Leave
        Call List_no_Up(bfu.Text, atu.Text, Combo_typ.Text, "")
    End Sub
    ''' <summary>
    ''' These boxes start with a "D" prefix. Text of at most one character becomes "D", and the
    ''' selection starts after it so typing keeps the prefix; for "D13" the selection covers "13".
    ''' The matching Leave handler blanks a box left at one character, so an untouched box saves as
    ''' empty. tk1, yk0, yk1, hbk, ktk, kyk, knk, tk10, tk11, yk10 and yk11 use the same pair.
    ''' </summary>
    Private Sub tk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk0.Enter
        If Len(Trim(tk0.Text)) <= 1 Then tk0.Text = "D"
        tk0.SelectionStart = 1
        tk0.SelectionLength = Len(tk0.Text)
        tk0.Focus()
    End Sub
    Private Sub tk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up goes back to Combo_typ and Down or Enter on to tk1.
        If KeyCode = 38 Then Combo_typ.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            tk1.Focus()
        End If
        If KeyCode = 37 Then
            If tk0.SelectionStart = 0 Then Combo_typ.Focus()
        End If
    End Sub

    Private Sub tk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk0.Leave
        ' A trimmed length of at most one covers both an empty box and the lone "D"; any single
        ' character is cleared, not only "D".
        If Len(Trim(tk0.Text)) <= 1 Then tk0.Text = ""
    End Sub

    Private Sub tk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk1.Enter
        If Len(Trim(tk1.Text)) <= 1 Then tk1.Text = "D"
        tk1.SelectionStart = 1
        tk1.SelectionLength = Len(tk1.Text)
        tk1.Focus()
    End Sub
    Private Sub tk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then tk0.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            t_p.Focus()
        End If
        If KeyCode = 37 Then
            If tk1.SelectionStart = 0 Then tk0.Focus()
        End If
    End Sub

    Private Sub tk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk1.Leave
        If Len(Trim(tk1.Text)) <= 1 Then tk1.Text = ""
    End Sub

    Private Sub t_p_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_p.Enter
        t_p.SelectAll()
    End Sub
    ''' <summary>
    ''' Up goes back to tk1, and Down or Enter jump to yk0.
    ''' </summary>
    Private Sub t_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles t_p.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then tk1.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            yk0.Focus()
        End If
        If KeyCode = 37 Then
            If t_p.SelectionStart = 0 Then tk1.Focus()
        End If
    End Sub

    Private Sub t_p_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_p.Leave

    End Sub

    Private Sub yk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk0.Enter
        If Len(Trim(yk0.Text)) <= 1 Then yk0.Text = "D"
        yk0.SelectionStart = 1
        yk0.SelectionLength = Len(yk0.Text)
        yk0.Focus()
    End Sub
    Private Sub yk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up and Left at position 0 go back to tk0, and Down or Enter go on to yk1.
        If KeyCode = 38 Then tk0.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            yk1.Focus()
        End If
        If KeyCode = 37 Then
            If yk0.SelectionStart = 0 Then tk0.Focus()
        End If
    End Sub

    Private Sub yk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk0.Leave
        If Len(Trim(yk0.Text)) <= 1 Then yk0.Text = ""
    End Sub

    Private Sub yk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk1.Enter
        If Len(Trim(yk1.Text)) <= 1 Then yk1.Text = "D"
        yk1.SelectionStart = 1
        yk1.SelectionLength = Len(yk1.Text)
        yk1.Focus()
    End Sub
    Private Sub yk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then yk0.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            y_p.Focus()
        End If
        If KeyCode = 37 Then
            If yk1.SelectionStart = 0 Then yk0.Focus()
        End If
    End Sub

    Private Sub yk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk1.Leave
        If Len(Trim(yk1.Text)) <= 1 Then yk1.Text = ""
    End Sub

    Private Sub y_p_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles y_p.Enter
        y_p.SelectAll()
    End Sub
    Private Sub y_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles y_p.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then yk1.Focus()

        ' Down or Enter go on to hbk.
        If KeyCode = 40 Or KeyCode = 13 Then
            hbk.Focus()
        End If
        If KeyCode = 37 Then
            If y_p.SelectionStart = 0 Then yk1.Focus()
        End If
    End Sub

    Private Sub y_p_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles y_p.Leave

    End Sub

    Private Sub hbk_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hbk.Enter
        If Len(Trim(hbk.Text)) <= 1 Then hbk.Text = "D"
        hbk.SelectionStart = 1
        hbk.SelectionLength = Len(hbk.Text)
        hbk.Focus()
    End Sub
    Private Sub hbk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hbk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up and Left at position 0 go to yk0, and Down or Enter go on to hbp.
        If KeyCode = 38 Then yk0.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            hbp.Focus()
        End If
        If KeyCode = 37 Then
            If hbk.SelectionStart = 0 Then yk0.Focus()
        End If
    End Sub

    Private Sub hbk_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hbk.Leave
        If Len(Trim(hbk.Text)) <= 1 Then hbk.Text = ""

    End Sub

    Private Sub hbp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hbp.Enter
        hbp.SelectAll()
    End Sub
    Private Sub hbp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hbp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then hbk.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            ktn.Focus()
        End If
        If KeyCode = 37 Then
            If hbp.SelectionStart = 0 Then hbk.Focus()
        End If
    End Sub

    Private Sub hbp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hbp.Leave

    End Sub

    Private Sub ktn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ktn.Enter
        ktn.SelectAll()
    End Sub
    Private Sub ktn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ktn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up goes to hbk, as it does from ktk.
        If KeyCode = 38 Then hbk.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            ktk.Focus()
        End If
        If KeyCode = 37 Then
            If ktn.SelectionStart = 0 Then hbk.Focus()
        End If
    End Sub

    Private Sub ktn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ktn.Leave

    End Sub

    Private Sub ktk_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ktk.Enter
        If Len(Trim(ktk.Text)) <= 1 Then ktk.Text = "D"
        ktk.SelectionStart = 1
        ktk.SelectionLength = Len(ktk.Text)
        ktk.Focus()
    End Sub
    Private Sub ktk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ktk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then hbk.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            kyn.Focus()
        End If
        If KeyCode = 37 Then
            If ktk.SelectionStart = 0 Then hbk.Focus()
        End If
    End Sub

    Private Sub ktk_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ktk.Leave
        If Len(Trim(ktk.Text)) <= 1 Then ktk.Text = ""
    End Sub

    Private Sub kyn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kyn.Enter
        kyn.SelectAll()
    End Sub
    Private Sub kyn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kyn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then ktn.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            kyk.Focus()
        End If
        If KeyCode = 37 Then
            If kyn.SelectionStart = 0 Then ktn.Focus()
        End If
    End Sub

    Private Sub kyn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kyn.Leave

    End Sub

    Private Sub kyk_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kyk.Enter
        If Len(Trim(kyk.Text)) <= 1 Then kyk.Text = "D"
        kyk.SelectionStart = 1
        kyk.SelectionLength = Len(kyk.Text)
        kyk.Focus()
    End Sub
    Private Sub kyk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kyk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then kyn.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            knn.Focus()
        End If
        If KeyCode = 37 Then
            If kyk.SelectionStart = 0 Then kyn.Focus()
        End If
    End Sub

    Private Sub kyk_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kyk.Leave
        If Len(Trim(kyk.Text)) <= 1 Then kyk.Text = ""
    End Sub

    Private Sub knn_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knn.Enter
        knn.SelectAll()
    End Sub
    Private Sub knn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles knn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then kyn.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            knk.Focus()
        End If
        If KeyCode = 37 Then
            If knn.SelectionStart = 0 Then kyn.Focus()
        End If
    End Sub

    Private Sub knn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knn.Leave

    End Sub

    Private Sub knk_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knk.Enter
        If Len(Trim(knk.Text)) <= 1 Then knk.Text = "D"
        knk.SelectionStart = 1
        knk.SelectionLength = Len(knk.Text)
        knk.Focus()
    End Sub
    Private Sub knk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles knk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then knn.Focus()

        ' Down or Enter from the last box of this group wrap back to bfu, which saves the member
        ' through bfu_Enter.
        If KeyCode = 40 Or KeyCode = 13 Then
            bfu.Focus()
        End If
        If KeyCode = 37 Then
            If knk.SelectionStart = 0 Then knn.Focus()
        End If
    End Sub

    Private Sub knk_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knk.Leave
        If Len(Trim(knk.Text)) <= 1 Then knk.Text = ""
    End Sub

    ''' <summary>
    ''' Master_Potision must be set before Set_ListBox_Master, which picks the master array from it;
    ''' here the steel-bar master fills ListBox_mas.
    ''' </summary>
    Private Sub Kai_n_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kai_n.Enter
        Master_Potision = "Kain"
        Call Set_ListBox_Master()
        Kai_n.SelectAll()
    End Sub
    Private Sub Kai_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Kai_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up and Left at position 0 go to knn, and Down or Enter go on to Zcon.
        If KeyCode = 38 Then knn.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            Zcon.Focus()
        End If
        If KeyCode = 37 Then
            If Kai_n.SelectionStart = 0 Then knn.Focus()
        End If
    End Sub

    Private Sub Kai_n_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kai_n.Leave

    End Sub

    ''' <summary>
    ''' Switches the pick list to the concrete master.
    ''' </summary>
    Private Sub Zcon_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zcon.Enter
        Master_Potision = "Zcon"
        Call Set_ListBox_Master()
        Zcon.SelectAll()
    End Sub
    Private Sub Zcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zcon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then Kai_n.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            Zwak.Focus()
        End If
        If KeyCode = 37 Then
            If Zcon.SelectionStart = 0 Then Kai_n.Focus()
        End If
    End Sub

    Private Sub Zcon_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zcon.Leave

    End Sub

    ''' <summary>
    ''' Switches the pick list to the formwork master.
    ''' </summary>
    Private Sub Zwak_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zwak.Enter
        Master_Potision = "Zwak"
        Call Set_ListBox_Master()
        Zwak.SelectAll()
    End Sub

    ''' <summary>
    ''' Handles only Up, Down, Enter and Left; Down or Enter wrap to bfu.
    ''' </summary>
    Private Sub Zwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 38 Then Zcon.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            bfu.Focus()
        End If
        If KeyCode = 37 Then
            If Zwak.SelectionStart = 0 Then Zcon.Focus()
        End If
    End Sub

    Private Sub Zwak_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zwak.Leave

    End Sub

    Private Sub tk10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk10.Enter
        If Len(Trim(tk10.Text)) <= 1 Then tk10.Text = "D"
        tk10.SelectionStart = 1
        tk10.SelectionLength = Len(tk10.Text)
        tk10.Focus()
    End Sub
    Private Sub tk10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tk10.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        ' Up and Left at position 0 go back to t_p, and Down or Enter go on to tk11.
        If KeyCode = 38 Then t_p.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            tk11.Focus()
        End If
        If KeyCode = 37 Then
            If tk10.SelectionStart = 0 Then t_p.Focus()
        End If

    End Sub
    Private Sub tk10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk10.Leave
        If Len(Trim(tk10.Text)) <= 1 Then tk10.Text = ""
    End Sub

    Private Sub tk11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk11.Enter
        If Len(Trim(tk11.Text)) <= 1 Then tk11.Text = "D"
        tk11.SelectionStart = 1
        tk11.SelectionLength = Len(tk11.Text)
        tk11.Focus()
    End Sub
    Private Sub tk11_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tk11.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then tk10.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            t_p10.Focus()
        End If
        If KeyCode = 37 Then
            If tk11.SelectionStart = 0 Then tk10.Focus()
        End If

    End Sub

    Private Sub tk11_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk11.Leave
        If Len(Trim(tk11.Text)) <= 1 Then tk11.Text = ""
    End Sub

    Private Sub t_p10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_p10.Enter
        t_p10.SelectAll()
    End Sub
    Private Sub t_p10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles t_p10.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then tk11.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            yk10.Focus()
        End If
        If KeyCode = 37 Then
            If t_p10.SelectionStart = 0 Then tk11.Focus()
        End If
    End Sub
    Private Sub t_p10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_p10.Leave

    End Sub
    Private Sub yk10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk10.Enter
        If Len(Trim(yk10.Text)) <= 1 Then yk10.Text = "D"
        yk10.SelectionStart = 1
        yk10.SelectionLength = Len(yk10.Text)
        yk10.Focus()
    End Sub
    Private Sub yk10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yk10.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then tk10.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            yk11.Focus()
        End If
        If KeyCode = 37 Then
            If yk10.SelectionStart = 0 Then tk10.Focus()
        End If
    End Sub

    Private Sub yk10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk10.Leave
        If Len(Trim(yk10.Text)) <= 1 Then yk10.Text = ""
    End Sub

    Private Sub yk11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk11.Enter
        If Len(Trim(yk11.Text)) <= 1 Then yk11.Text = "D"
        yk11.SelectionStart = 1
        yk11.SelectionLength = Len(yk11.Text)
        yk11.Focus()
    End Sub
    Private Sub yk11_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yk11.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then yk10.Focus()

        If KeyCode = 40 Or KeyCode = 13 Then
            y_p10.Focus()
        End If
        If KeyCode = 37 Then
            If yk11.SelectionStart = 0 Then yk10.Focus()
        End If
    End Sub

    Private Sub yk11_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yk11.Leave
        If Len(Trim(yk11.Text)) <= 1 Then yk11.Text = ""
    End Sub

    Private Sub y_p10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles y_p10.Enter
        y_p10.SelectAll()
    End Sub
    Private Sub y_p10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles y_p10.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Me.Close()
        If KeyCode = 36 Then bfu.Focus() : Exit Sub

        If KeyCode = 38 Then yk11.Focus()

        ' Down or Enter go on to hbk, the same target as from y_p.
        If KeyCode = 40 Or KeyCode = 13 Then
            hbk.Focus()
        End If
        If KeyCode = 37 Then
            If y_p10.SelectionStart = 0 Then yk11.Focus()
        End If
    End Sub

    Private Sub y_p10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles y_p10.Leave

    End Sub

    ''' <summary>
    ''' Copies the trimmed clicked entry into the box named by Master_Potision. For Zcon, focus
    ''' moves to Zwak, whose Enter handler switches the list to the formwork master. For Kain, focus
    ''' returns to Kai_n; for Zwak, it stays in the list. The text placed in the box is the joined
    ''' entry built by Set_ListBox_Master.
    ''' </summary>
    Private Sub ListBox_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click

        If ListBox_mas.SelectedIndex < 0 Then Exit Sub

        Select Case Master_Potision
            Case "Kain"
                Dim fu As String
                fu = ListBox_mas.Items.Item(ListBox_mas.SelectedIndex)
                Kai_n.Text = Trim(fu)
                Kai_n.Focus()
                Exit Sub

            Case "Zcon"
                Dim Zcon1 As String
                Zcon1 = ListBox_mas.Items.Item(ListBox_mas.SelectedIndex)
                Zcon.Text = Trim(Zcon1)
                Zwak.Focus()
                Exit Sub

            Case "Zwak"
                Dim Zwak1 As String
                Zwak1 = ListBox_mas.Items.Item(ListBox_mas.SelectedIndex)
                Zwak.Text = Trim(Zwak1)
                Exit Sub

        End Select

    End Sub
    ''' <summary>
    ''' Refills ListBox_mas from the master array chosen by Master_Potision. Each non-blank line is
    ''' split by Line_Analysis_IO into an array with slots 0 to 15 and shown as fields 2 to 6 joined
    ''' by "_"; fields a, b, c, d and e give the entry a_b_c_d_e. The loop runs from 0 to the upper
    ''' bound set in Load, and blank slots, such as the single slot left for a missing file, are
    ''' skipped.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        Dim i As Short
        i = 0

        ' Cleared first, so switching boxes never mixes entries from two masters.
        ListBox_mas.Items.Clear()
        Select Case Master_Potision

            Case "Kain"
                Dim ss1 As Short
                ss1 = 15
                Dim f5times(ss1) As Object

                For i = 0 To mas_bar_n
                    If Len(Trim(mas_bar_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_bar_nam(i), f5times, ss1)

                        ListBox_mas.Items.Add(f5times(2) & "_" & f5times(3) & "_" & f5times(4) & "_" & f5times(5) & "_" & f5times(6))
                    End If

                Next i
            Case "Zcon"
                Dim ss1 As Short
                ss1 = 15
                Dim f5times(ss1) As Object

                For i = 0 To mas_con_n
                    If Len(Trim(mas_con_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_con_nam(i), f5times, ss1)

                        ListBox_mas.Items.Add(f5times(2) & "_" & f5times(3) & "_" & f5times(4) & "_" & f5times(5) & "_" & f5times(6))
                    End If

                Next i
            Case "Zwak"
                Dim ss1 As Short
                ss1 = 15
                Dim f5times(ss1) As Object

                For i = 0 To mas_wak_n
                    If Len(Trim(mas_wak_nam(i))) > 0 Then
                        Call Line_Analysis_IO(mas_wak_nam(i), f5times, ss1)

                        ListBox_mas.Items.Add(f5times(2) & "_" & f5times(3) & "_" & f5times(4) & "_" & f5times(5) & "_" & f5times(6))
                    End If

                Next i

        End Select
    End Sub
End Class
