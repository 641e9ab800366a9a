' Edits reinforcement data for slab members (スラブ), one member mark at a time, with a list of marks
' on the left and input fields for thickness, bar sizes, pitches, bar materials, joints, concrete
' and formwork. Load builds the list rows from the list file, then fills the choice lists from the
' bar master and from the concrete and formwork master files. Moving between marks always saves
' first through Put_data, which copies the fields into the Slb_ variables, stores them under the
' mark in bfu and rebuilds the list file from the per-mark files in the Temp folder. Set_Ele_Text
' copies the other way after Slb_Ele_Get, and List_no_Up keeps each list row's summary text in
' step with the fields. The mark in bfu is the shared key for every save, so it must be saved
' before bfu is changed. Closing the form saves once more and then deletes the Temp files.
Option Strict Off
Option Explicit On

Public Class Form_Slb_Ele
    ''' <summary>
    ''' Title prefix; Load joins it with Data_Dir and Data_Nam to build the window caption.
    ''' </summary>
    Dim Taitol As String = "ｽﾗﾌﾞﾘｽﾄ"
    ''' <summary>
    ''' Full path of the list file, set in Load from Data_Dir and Slb_Ele_Lst_path; Connection_Data
    ''' replaces this file on every save.
    ''' </summary>
    Dim Data_path_Lst As String
    ''' <summary>
    ''' Mark recorded by the copy menu and read by the paste menu. It keeps its value until the next
    ''' copy, and an empty value means nothing has been copied yet.
    ''' </summary>
    Dim List_no_Copy_fu As String = ""
    ''' <summary>
    ''' Holds "Zcon" or "Zwak", set when one of those fields is entered. Set_ListBox_Master uses it
    ''' to choose which master to list, and ListBox_mas_Click uses it to choose which field to fill.
    ''' It is kept in a field because clicking the list box takes focus away from the text box.
    ''' </summary>
    Dim Master_Potision As String = ""
    ''' <summary>
    ''' Highest used index of mas_con_nam, not a count: a master file with 3 non-blank lines gives
    ''' 2.
    ''' </summary>
    Dim mas_con_n As Integer
    Dim mas_con_nam() As String
    ''' <summary>
    ''' Highest used index of mas_wak_nam, counted the same way as mas_con_n.
    ''' </summary>
    Dim mas_wak_n As Integer
    Dim mas_wak_nam() As String
    ''' <summary>
    ''' Builds the mark list from the list file, then fills the fixed choice lists, the bar material
    ''' lists, the joint lists and the two master arrays. An error from Get_Barzai_master stops it
    ''' part way.
    ''' </summary>
    Private Sub Form_Ele_Slb_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"

        Me.ImeMode = ImeMode.Off

        ' The lock set here is paired with Menu_Rock_Off in FormClosed.
        Menu_Rock_On()
        Menu_Rock_File(Me.Name)

        Data_path_Lst = Data_Dir + "\" + Slb_Ele_Lst_path
        Dim Linedata As String = ""
        ' With N = 10 the field array has 11 slots, indexes 0 to 10.
        Dim N As Short = 10
        Dim member() As Object = New Object(N) {}

        ' Dir returns an empty string when the file is absent, and the FileLen test skips a
        ' zero-length file, so in neither case is file number 1 opened.
        If Len(Dir(Data_path_Lst, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                FileOpen(1, Data_path_Lst, OpenMode.Input)
                ' mark_no and kzh carry over from line to line. A thickness line uses the most
                ' recent mark and structure read before it. If no mark line has come yet, mark_no
                ' is empty and List_no_Up ignores the call.
                Dim mark_no As String = "", T_No As String = ""
                Dim hns As String = "", kzh As String = ""

                While Not EOF(1)
                    Linedata = LineInput(1)
                    ' InStr returns a position, and any non-zero position counts as True under
                    ' Option Strict Off. The three tests are not exclusive, so a line containing
                    ' several keywords runs every matching branch, in this order.
                    If InStr(1, Linedata, "部材符号") Then         '項目行
                        ' ReDim without Preserve empties every slot, so a short line cannot leave
                        ' over fields from an earlier, longer line.
                        ReDim member(N)
                        Line_Analysis_IO(Linedata, member, N)
                        mark_no = member(0)
                    End If
                    ' On a structure (構造) line, field 2 is the structure text that appears at the
                    ' end of the list row.
                    If InStr(1, Linedata, "構造") Then         '項目行
                        ReDim member(N)
                        Line_Analysis_IO(Linedata, member, N)
                        kzh = member(2)
                    End If
                    ' On a thickness (厚) line, fields 2 and 3 become the two thickness values
                    ' shown as "a-b", and this line completes the record for the row. Example:
                    ' with mark S1, structure 床 and fields 150 and 200, the row shows 150-200 and
                    ' then 床 after the mark.
                    If InStr(1, Linedata, "厚") Then         '項目行
                        ReDim member(N)
                        Line_Analysis_IO(Linedata, member, N)
                        T_No = member(2)
                        hns = member(3)
                        ' Mode "New" adds the row without selecting it. A mark that is already
                        ' listed has its row replaced instead.
                        List_no_Up(mark_no, T_No, hns, kzh, "New")

                    End If
                End While
                ' File number 1 is used again for the master files below, so it has to be closed
                ' here.
                FileClose(1)
            End If
        End If

        ' Runs after the rows are built, with the same list path.
        Slb_Ele_Development(Data_path_Lst)

        '---アイテムの設定
        Combo_typ.Items.Add("ダブル")
        Combo_typ.Items.Add("シングル")
        Combo_typ.Items.Add("無筋")

        ' The blank first item lets the structure be left unset. The others are floor, cantilever
        ' floor and base slab.
        Combo_koz.Items.Add("")
        Combo_koz.Items.Add("床")
        Combo_koz.Items.Add("片持床")
        Combo_koz.Items.Add("底盤")

        Dim action As String = ""
        ' Returns message text in action. Any non-blank text is shown and ends Load, so the bar
        ' and joint lists and both master arrays are not filled for this session.
        Get_Barzai_master(action)
        If Len(action) > 0 Then
            ans = MessageBox.Show(action, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '-- 配筋マスター コンボ設定
        Combo_bz_xu1.Items.Add("")
        Combo_bz_xu2.Items.Add("")
        Combo_bz_xd1.Items.Add("")
        Combo_bz_xd2.Items.Add("")
        Combo_bz_yu1.Items.Add("")
        Combo_bz_yu2.Items.Add("")
        Combo_bz_yd1.Items.Add("")
        Combo_bz_yd2.Items.Add("")

        Combo_sho_z.Items.Add("")
        Combo_kho_z.Items.Add("")
        ' The bound is inclusive, so mas_Barzai_n is the last index. Blank names are skipped, so a
        ' list position need not match the master index.
        For ii As Integer = 0 To mas_Barzai_n
            If Len(Trim(mas_Barzai_nam(ii))) > 0 Then
                Combo_bz_xu1.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_xu2.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_xd1.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_xd2.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_yu1.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_yu2.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_yd1.Items.Add(mas_Barzai_nam(ii))
                Combo_bz_yd2.Items.Add(mas_Barzai_nam(ii))
                Combo_sho_z.Items.Add(mas_Barzai_nam(ii))
                Combo_kho_z.Items.Add(mas_Barzai_nam(ii))
            End If
        Next

        '--- 鉄筋継手
        Dim ip_ty As String = ""
        ' Four entries go into each of the ten joint lists in the same order: blank, lap joint,
        ' pressure-welded joint and mechanical joint.
        For ii As Integer = 0 To 3
            Select Case ii
                Case 0
                    ip_ty = ""
                Case 1
                    ip_ty = "重ね継手"
                Case 2
                    ip_ty = "圧接継手"
                Case 3
                    ip_ty = "機械継手"
            End Select
            Combo_jt_tu0.Items.Add(ip_ty)
            Combo_jt_tu1.Items.Add(ip_ty)
            Combo_jt_td0.Items.Add(ip_ty)
            Combo_jt_td1.Items.Add(ip_ty)
            Combo_jt_cu0.Items.Add(ip_ty)
            Combo_jt_cu1.Items.Add(ip_ty)
            Combo_jt_cd0.Items.Add(ip_ty)
            Combo_jt_cd1.Items.Add(ip_ty)
            Combo_sho_j.Items.Add(ip_ty)
            Combo_kho_j.Items.Add(ip_ty)
        Next

        '---コンクリート強度マスター
        Dim FNAME As String = ""

        ' Starting at 0 with a one-slot array gives Set_ListBox_Master a valid slot to loop over
        ' even when the master file is missing or empty.
        mas_con_n = 0
        ReDim mas_con_nam(mas_con_n)
        FNAME = Data_Dir & "\mas_Concrete.dat"
        If Len(Dir(FNAME, FileAttribute.Normal)) > 0 Then
            If FileLen(FNAME) > 0 Then
                FileOpen(1, FNAME, OpenMode.Input)
                ' The first pass only counts non-blank lines, so the array can be sized before the
                ' lines are stored.
                While Not EOF(1)
                    Linedata = LineInput(1)
                    If Len(Trim(Linedata)) > 0 Then mas_con_n += 1
                End While
                ' Turns the count into an upper bound: 3 lines give 2, so the array has slots 0 to
                ' 2. With no non-blank lines the value stays 0.
                If mas_con_n > 0 Then mas_con_n -= 1
                ReDim mas_con_nam(mas_con_n)
                Dim ii As Integer = 0
                ' Seek to byte 1 rewinds the open file for the second pass. The same non-blank
                ' test used for counting keeps ii within the array's bounds.
                Seek(1, 1)
                While Not EOF(1)
                    Linedata = LineInput(1)
                    If Len(Trim(Linedata)) > 0 Then
                        ' The whole raw line is stored. Set_ListBox_Master splits it into fields
                        ' later.
                        mas_con_nam(ii) = Linedata
                        ii += 1
                    End If
                End While
                FileClose(1)
            End If
        End If

        '---型枠材料マスター
        mas_wak_n = 0
        ReDim mas_wak_nam(mas_wak_n)
        FNAME = Data_Dir & "\mas_Katawaku.dat"
        If Len(Dir(FNAME, FileAttribute.Normal)) > 0 Then
            If FileLen(FNAME) > 0 Then
                FileOpen(1, FNAME, OpenMode.Input)
                While Not EOF(1)
                    Linedata = LineInput(1)
                    If Len(Trim(Linedata)) > 0 Then mas_wak_n += 1
                End While
                If mas_wak_n > 0 Then mas_wak_n -= 1
                ReDim mas_wak_nam(mas_wak_n)
                Dim ii As Integer = 0
                Seek(1, 1)
                While Not EOF(1)
                    Linedata = LineInput(1)
                    If Len(Trim(Linedata)) > 0 Then
                        mas_wak_nam(ii) = Linedata
                        ii += 1
                    End If
                End While
                FileClose(1)
            End If
        End If
    End Sub


    '****************************************************
    '            フォームを閉じる
    '****************************************************
    Private Sub Form_Ele_Slb_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saving has to come before the Temp files are deleted, because Connection_Data, reached
        ' through Put_data, reads them.
        Dim FNAME As String
        ' Saves whatever is on screen under the mark currently in bfu, even when bfu is blank.
        Put_data(0)
        ' The pattern has a wildcard. Dir finds any match, and Kill then deletes every matching
        ' file, including the Slb_Ele_Work.tmp work file if it was left behind.
        FNAME = Data_Dir & "\Temp\Slb_Ele_*.tmp"
        If Len(Dir(FNAME, FileAttribute.Normal)) > 0 Then Kill(FNAME)
        Menu_Rock_Off()
    End Sub

    '****************************************************
    '            データー連結
    '****************************************************
    Private Sub Connection_Data()
        Dim FNAME_Ele As String
        Dim Ele_Add_Work As String
        Dim Linedata As String = ""
        '-- 書込み
        Ele_Add_Work = Data_Dir & "\Temp\Slb_Ele_Work.tmp"
        FileOpen(11, Ele_Add_Work, OpenMode.Output)
        ' The order of rows in List_no sets the order of records in the rebuilt list file.
        For i As Integer = 0 To List_no.Items.Count - 1
            ' The mark is the first ten characters of the row, which is the area List_no_Up fills
            ' with the padded mark.
            Dim mark_no As String = Microsoft.VisualBasic.Left(List_no.Items(i), 10)

            If Len(Trim(mark_no)) > 0 Then
                '-- 要素データの読込
                FNAME_Ele = Data_Dir & "\Temp\Slb_Ele_" & Set_Ident_Code(mark_no) & ".tmp"
                If Len(Dir(FNAME_Ele, FileAttribute.Normal)) > 0 Then
                    If FileLen(FNAME_Ele) > 0 Then
                        FileOpen(1, FNAME_Ele, OpenMode.Input)
                        Dim ii As Integer
                        While Not EOF(1)
                            Linedata = LineInput(1)
                            ' Blank lines are dropped, so a per-mark file with only blank lines
                            ' adds nothing.
                            If Len(Trim(Linedata)) > 0 Then
                                PrintLine(11, Linedata)
                            End If
                            ii += 1
                        End While
                        FileClose(1)
                    End If
                End If
            End If

        Next
        ' The work file must be closed before it can be renamed.
        FileClose(11)
        ' 要素消失

        If Len(Dir(Ele_Add_Work, FileAttribute.Normal)) > 0 Then
            ' The zero-count case lets an empty result replace the list file, so when every row
            ' has been deleted the list file becomes empty.
            If FileLen(Ele_Add_Work) > 0 Or List_no.Items.Count = 0 Then
                ' The old list file is deleted first because Rename cannot overwrite an existing
                ' file. If the work file came out empty while the list has marks, the existing list
                ' file is kept as it was.
                If Len(Dir(Data_path_Lst, FileAttribute.Normal)) > 0 Then Kill(Data_path_Lst)
                Rename(Ele_Add_Work, Data_path_Lst)
            End If
        End If
    End Sub

    '****************************************************
    '            リストボックスに書き込み
    '****************************************************
    Private Sub List_no_Up(ByRef fu As String, ByRef b0 As String, ByRef b1 As String, ByRef hh As String,
                           ByRef In_mod As String)
        Dim ii As Integer
        ' A blank mark creates no row, so calls made while bfu is empty do nothing.
        If Len(Trim(fu)) <= 0 Then Exit Sub
        ' The mark is formatted to width 10 and each thickness to width 3, matching the
        ' ten-character mark area that every reader of a row relies on.
        Dim Fu_Str As String = FixStr(fu, 10)
        Dim B_Str0 As String = FixStr(b0, 3)
        Dim B_Str1 As String = FixStr(b1, 3)

        For ii = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(ii))) > 0 Then
                Dim Fu_rec As String = ""
                ' Only the first ten characters of a row are compared. A row of ten characters or
                ' fewer after trimming is compared whole. Both sides are trimmed, so "S1" matches
                ' a padded "S1".
                If Len(Trim(List_no.Items(ii))) > 10 Then
                    Fu_rec = Mid(List_no.Items(ii), 1, 10)
                Else
                    Fu_rec = List_no.Items(ii)
                End If
                ' Rows are matched against the fu argument, so a mark read twice during Load
                ' replaces its row instead of adding a second one.
                If Trim(Fu_rec) = Trim(fu) Then
                    ' An existing row is rewritten in place and selected, and the fields are left
                    ' as they are.
                    List_no.Items(ii) = Fu_Str + " " + B_Str0 + "-" + B_Str1 + "  " + hh
                    List_no.SelectedIndex = ii
                    Exit Sub
                End If
            End If
        Next ii
        ' The fields are cleared only on the add path, and Clr_Text(0) keeps bfu. A caller that
        ' filled the fields just before must fill them again, as the paste handler does.
        Clr_Text(0)
        ' Items.Add returns the new index, which the non-"New" branch uses to select the row.
        If In_mod = "New" Then
            List_no.Items.Add(Fu_Str + " " + B_Str0 + "-" + B_Str1 + "  " + hh)
        Else
            List_no.SelectedIndex = List_no.Items.Add(Fu_Str + " " + B_Str0 + "-" + B_Str1 + "  " + hh)
        End If
    End Sub

    '   Data_put
    Private Sub Put_data(ByRef action As Object)
        ' The trimmed mark becomes the key passed to Slb_Ele_Put.
        Slb_Bfu = Trim(bfu.Text)
        Slb_Rc_Koz = Trim(Combo_koz.Text)
        Slb_Rc_Typ = Trim(Combo_typ.Text)
        Slb_Rc_at0 = Trim(at0.Text)
        Slb_Rc_at1 = Trim(at1.Text)

        Slb_Bar_tuk0 = Trim(tuk0.Text)
        Slb_Bar_tuk1 = Trim(tuk1.Text)
        Slb_Bar_tup = Trim(tup.Text)
        Slb_Bar_tdk0 = Trim(tdk0.Text)
        Slb_Bar_tdk1 = Trim(tdk1.Text)
        Slb_Bar_tdp = Trim(tdp.Text)
        Slb_Bar_cuk0 = Trim(cuk0.Text)
        Slb_Bar_cuk1 = Trim(cuk1.Text)
        Slb_Bar_cup = Trim(cup.Text)
        Slb_Bar_cdk0 = Trim(cdk0.Text)
        Slb_Bar_cdk1 = Trim(cdk1.Text)
        Slb_Bar_cdp = Trim(cdp.Text)
        Slb_Bar_zxu1 = Trim(Combo_bz_xu1.Text)
        Slb_Bar_zxu2 = Trim(Combo_bz_xu2.Text)
        Slb_Bar_zxd1 = Trim(Combo_bz_xd1.Text)
        Slb_Bar_zxd2 = Trim(Combo_bz_xd2.Text)
        Slb_Bar_zyu1 = Trim(Combo_bz_yu1.Text)
        Slb_Bar_zyu2 = Trim(Combo_bz_yu2.Text)
        Slb_Bar_zyd1 = Trim(Combo_bz_yd1.Text)
        Slb_Bar_zyd2 = Trim(Combo_bz_yd2.Text)

        Slb_Bar_jt_tu0 = Trim(Combo_jt_tu0.Text)
        Slb_Bar_jt_tu1 = Trim(Combo_jt_tu1.Text)
        Slb_Bar_jtl_tu = Trim(jnl_tu.Text)
        Slb_Bar_jt_td0 = Trim(Combo_jt_td0.Text)
        Slb_Bar_jt_td1 = Trim(Combo_jt_td1.Text)
        Slb_Bar_jtl_td = Trim(jnl_td.Text)
        Slb_Bar_jt_cu0 = Trim(Combo_jt_cu0.Text)
        Slb_Bar_jt_cu1 = Trim(Combo_jt_cu1.Text)
        Slb_Bar_jtl_cu = Trim(jnl_cu.Text)
        Slb_Bar_jt_cd0 = Trim(Combo_jt_cd0.Text)
        Slb_Bar_jt_cd1 = Trim(Combo_jt_cd1.Text)
        Slb_Bar_jtl_cd = Trim(jnl_cd.Text)
        ' From here on, the distribution bar, concrete and formwork values are copied as typed,
        ' without Trim.
        Slb_Bar_sho_n = sho_n.Text
        Slb_Bar_sho_k = sho_k.Text
        Slb_Bar_sho_z = Combo_sho_z.Text
        Slb_Bar_sho_jt = Combo_sho_j.Text
        Slb_Bar_sho_jtl = sho_jl.Text
        Slb_Bar_kho_n = kho_n.Text
        Slb_Bar_kho_k = kho_k.Text
        Slb_Bar_kho_z = Combo_kho_z.Text
        Slb_Bar_kho_jt = Combo_kho_j.Text
        Slb_Bar_kho_jtl = kho_jl.Text
        Slb_Zcon = Zcon.Text
        Slb_Zwak = Zwak.Text

        ' The mark's data is stored before Connection_Data gathers the per-mark files.
        Slb_Ele_Put(Slb_Bfu)
        '      データー連結
        Connection_Data()
    End Sub


    ''' <summary>
    ''' Flg = 1 also clears the mark. Flg = 0 keeps bfu so the current mark still keys the next
    ''' save. Copy_fu is cleared in both cases.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)
        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        Combo_koz.Text = ""
        Combo_typ.Text = ""
        at0.Text = ""
        at1.Text = ""

        tuk0.Text = ""
        tuk1.Text = ""
        tup.Text = ""
        Combo_bz_xu1.Text = ""
        Combo_bz_xu2.Text = ""

        tdk0.Text = ""
        tdk1.Text = ""
        tdp.Text = ""
        Combo_bz_xd1.Text = ""
        Combo_bz_xd2.Text = ""

        cuk0.Text = ""
        cuk1.Text = ""
        cup.Text = ""
        Combo_bz_yu1.Text = ""
        Combo_bz_yu2.Text = ""

        cdk0.Text = ""
        cdk1.Text = ""
        cdp.Text = ""
        Combo_bz_yd1.Text = ""
        Combo_bz_yd2.Text = ""

        Combo_jt_tu0.Text = ""
        Combo_jt_tu1.Text = ""
        jnl_tu.Text = ""
        Combo_jt_td0.Text = ""
        Combo_jt_td1.Text = ""
        jnl_td.Text = ""
        Combo_jt_cu0.Text = ""
        Combo_jt_cu1.Text = ""
        jnl_cu.Text = ""
        Combo_jt_cd0.Text = ""
        Combo_jt_cd1.Text = ""
        jnl_cd.Text = ""

        sho_n.Text = ""
        sho_k.Text = ""
        Combo_sho_z.Text = ""
        Combo_sho_j.Text = ""
        sho_jl.Text = ""

        kho_n.Text = ""
        kho_k.Text = ""
        Combo_kho_z.Text = ""
        Combo_kho_j.Text = ""
        kho_jl.Text = ""

        Zcon.Text = ""
        Zwak.Text = ""
    End Sub

    ''' <summary>
    ''' Reverse of Put_data: fills the fields from the Slb_ variables. It never touches bfu, and its
    ''' Clr_Text(0) call also empties Copy_fu.
    ''' </summary>
    Private Sub Set_Ele_Text()
        Clr_Text(0)

        Combo_koz.Text = Slb_Rc_Koz
        Combo_typ.Text = Slb_Rc_Typ
        at0.Text = Slb_Rc_at0
        at1.Text = Slb_Rc_at1

        tuk0.Text = Slb_Bar_tuk0
        tuk1.Text = Slb_Bar_tuk1
        tup.Text = Slb_Bar_tup
        tdk0.Text = Slb_Bar_tdk0
        tdk1.Text = Slb_Bar_tdk1
        tdp.Text = Slb_Bar_tdp
        cuk0.Text = Slb_Bar_cuk0
        cuk1.Text = Slb_Bar_cuk1
        cup.Text = Slb_Bar_cup
        cdk0.Text = Slb_Bar_cdk0
        cdk1.Text = Slb_Bar_cdk1
        cdp.Text = Slb_Bar_cdp

        Combo_bz_xu1.Text = Slb_Bar_zxu1
        Combo_bz_xu2.Text = Slb_Bar_zxu2
        Combo_bz_xd1.Text = Slb_Bar_zxd1
        Combo_bz_xd2.Text = Slb_Bar_zxd2
        Combo_bz_yu1.Text = Slb_Bar_zyu1
        Combo_bz_yu2.Text = Slb_Bar_zyu2
        Combo_bz_yd1.Text = Slb_Bar_zyd1
        Combo_bz_yd2.Text = Slb_Bar_zyd2

        Combo_jt_tu0.Text = Slb_Bar_jt_tu0
        Combo_jt_tu1.Text = Slb_Bar_jt_tu1
        jnl_tu.Text = Slb_Bar_jtl_tu
        Combo_jt_td0.Text = Slb_Bar_jt_td0
        Combo_jt_td1.Text = Slb_Bar_jt_td1
        jnl_td.Text = Slb_Bar_jtl_td
        Combo_jt_cu0.Text = Slb_Bar_jt_cu0
        Combo_jt_cu1.Text = Slb_Bar_jt_cu1
        jnl_cu.Text = Slb_Bar_jtl_cu
        Combo_jt_cd0.Text = Slb_Bar_jt_cd0
        Combo_jt_cd1.Text = Slb_Bar_jt_cd1
        jnl_cd.Text = Slb_Bar_jtl_cd

        sho_n.Text = Slb_Bar_sho_n
        sho_k.Text = Slb_Bar_sho_k
        Combo_sho_z.Text = Slb_Bar_sho_z
        Combo_sho_j.Text = Slb_Bar_sho_jt
        sho_jl.Text = Slb_Bar_sho_jtl

        kho_n.Text = Slb_Bar_kho_n
        kho_k.Text = Slb_Bar_kho_k
        Combo_kho_z.Text = Slb_Bar_kho_z
        Combo_kho_j.Text = Slb_Bar_kho_jt
        kho_jl.Text = Slb_Bar_kho_jtl

        Zcon.Text = Slb_Zcon
        Zwak.Text = Slb_Zwak
    End Sub

    ''' <summary>
    ''' Saves the entry on screen, then loads and shows the clicked mark.
    ''' </summary>
    Private Sub List_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_no.Click
        '--　上書処理
        If Len(Trim(bfu.Text)) > 0 Then Put_data(0)
        ' A click on empty space gives index -1. The save has already happened, and nothing is
        ' loaded.
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' Gives the mark from the first ten characters of the row, trimmed, the same way
        ' Connection_Data reads it.
        bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))
        Slb_Ele_Get(bfu.Text)
        Set_Ele_Text()
    End Sub

    ''' <summary>
    ''' At KeyDown the selection has not yet moved. The neighbour row, the one the ListBox is about
    ''' to select, is therefore loaded. Like Click, this path first saves the entry on screen when a mark is set.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Const vbKeyUp As Integer = &H26
        Const vbKeyDown As Integer = &H28

        ' カーソルキー
        If (KeyCode = vbKeyUp Or KeyCode = vbKeyDown) And Len(Trim(bfu.Text)) > 0 Then Put_data(0)
        ' At index 0 nothing is loaded, but the save above has already run.
        If KeyCode = vbKeyUp Then '  上
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                Slb_Ele_Get(bfu.Text)
                Set_Ele_Text()
            End If
        End If
        ' With no selection (-1) and at least two rows, Down loads row 0, since -1 is less than
        ' Count - 1. With one row, -1 < 0 also loads row 0. With an empty list, -1 < -1 is false.
        If KeyCode = vbKeyDown Then ' 下
            If List_no.SelectedIndex < (List_no.Items.Count - 1) Then
                bfu.Text = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                Slb_Ele_Get(bfu.Text)
                Set_Ele_Text()
            End If
        End If
    End Sub

    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp

        ' Integer division turns the button flag into a small number: Right (&H200000) gives 2 and
        ' Left (&H100000) gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' 右マウスボタンのチェック
        If Button = 2 Then
            '右クリック
            Dim mouse_pt As Point = Control.MousePosition
            ' MousePosition is in screen coordinates, which is what Show(Point) expects, so the
            ' menu opens at the cursor.
            ContextMenuStrip3.Show(mouse_pt)
        End If

    End Sub

    ''' <summary>
    ''' Records the selected row's mark as the source for a later paste.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' Only rows longer than ten characters after trimming are taken. Otherwise the previous
        ' copy source is kept.
        If Len(Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = Trim(Mid(List_no.Items(List_no.SelectedIndex), 1, 10))
        End If
    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim ttl As String = "部材定義"
        Dim msg As String
        Dim res As MsgBoxResult

        ' Nothing has been copied yet, so there is nothing to paste.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            msg = "コピー元が指定されていません。"
            res = MessageBox.Show(msg, ttl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        msg = "< " + List_no_Copy_fu + " >を貼付けます。よろしいですか？"

        ' Cancel matches no Case below, so it ends the same way as No.
        res = MessageBox.Show(msg, ttl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Select Case res
            Case MsgBoxResult.Yes
                ' The copied mark's values are loaded into the fields while bfu still holds the
                ' current mark, so the next save stores them under the current mark.
                Slb_Ele_Get(List_no_Copy_fu)
                Set_Ele_Text()
                ' Refreshes or adds the current mark's row with the copied thickness and
                ' structure. If bfu is blank, no row is touched and the fields keep the copied
                ' values.
                List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
                ' List_no_Up clears the fields when it adds a new row, so they are filled again.
                Set_Ele_Text()
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' After confirmation, removes the selected mark's Temp file and its row.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim ttl As String = "部材定義"
        Dim msg As String
        Dim res As MsgBoxResult
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' The mark is the row's first ten characters, trimmed.
        Dim del_fu As String = Trim(Microsoft.VisualBasic.Left(List_no.Items(List_no.SelectedIndex), 10))

        If Len(Trim(del_fu)) <= 0 Then
            msg = "削除符号が指定されていません。"
            res = MessageBox.Show(msg, ttl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        msg = "< " + del_fu + " >を削除します。よろしいですか？"
        res = MessageBox.Show(msg, ttl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Select Case res
            Case MsgBoxResult.Yes
                ' With the file gone, the next Connection_Data no longer writes this mark's
                ' records into the list file.
                Dim FNAME As String = Data_Dir & "\Temp\Slb_Ele_" & Set_Ident_Code(del_fu) & ".tmp"
                If Len(Dir(FNAME, FileAttribute.Normal)) > 0 Then Kill(FNAME)
                List_no.Items.RemoveAt(List_no.SelectedIndex)
                ' bfu is cleared too. The click and arrow-key saves check bfu for text, so they
                ' skip saving the deleted mark.
                Clr_Text(1)
            Case MsgBoxResult.No
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Wraps MsgBox with an OK button. Here it is used only for the mark-length warning.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        Call MsgBox(message, vbOKOnly, taitl)

    End Sub

    ''' <summary>
    ''' Saves the current entry on entry to bfu, before a new mark can be typed, so the data is
    ''' still stored under the old mark.
    ''' </summary>
    Private Sub bfu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Call Put_data(0)
        End If
        ' Selecting all lets typing replace the whole mark.
        bfu.SelectAll()


    End Sub

    ''' <summary>
    ''' End closes the form, which saves through FormClosed. Down or Return moves to the copy-source
    ''' field.
    ''' </summary>
    Private Sub bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Const vbKeyEnd As Integer = &H23
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyReturn As Integer = 13

        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            Copy_fu.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A blank mark is ignored on leave: nothing is loaded and no row is added.
    ''' </summary>
    Private Sub bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        If Len(Trim(bfu.Text)) <= 0 Then
            Exit Sub
        End If
        ' Marks longer than the ten-character row area are refused. "ABCDEFGHIJK" (11 characters)
        ' shows the warning and loads nothing.
        If Len(Trim(bfu.Text)) > 10 Then
            Call Msg_Box("半角10文字を超えています", "区分入力")
        Else
            ' Loads and shows the typed mark's data, then refreshes its row. For a mark not yet
            ' listed, List_no_Up adds the row and clears the fields just shown, leaving only bfu.
            Slb_Ele_Get(bfu.Text)
            Set_Ele_Text()
            List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
        End If

    End Sub

    ''' <summary>
    ''' Select all so a new copy source replaces the old one.
    ''' </summary>
    Private Sub Copy_fu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub


    ''' <summary>
    ''' Home or Up returns to bfu, Down or Return goes to the structure list, and Left at caret 0
    ''' goes back to bfu.
    ''' </summary>
    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyReturn As Integer = 13
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25

        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then bfu.Focus()

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            Combo_koz.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If Copy_fu.SelectionStart = 0 Then
                bfu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses another mark as a template: its values are loaded into the fields under the current bfu
    ''' mark, and the current mark's row is then refreshed through List_no_Up.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) > 0 Then
            Slb_Ele_Get(Copy_fu.Text)
            Set_Ele_Text()
            List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
        End If
    End Sub

    ''' <summary>
    ''' Only Return moves forward. Up and Down are not handled here, so they keep the combo box's
    ''' own behaviour. Left at caret 0 jumps to bfu, past Copy_fu.
    ''' </summary>
    Private Sub Combo_koz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_koz.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyReturn Then
            Combo_typ.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If Combo_koz.SelectionStart = 0 Then
                bfu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Return moves to the first thickness and Left at caret 0 returns to the structure list.
    ''' </summary>
    Private Sub Combo_typ_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyReturn Then
            at0.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If Combo_typ.SelectionStart = 0 Then
                Combo_koz.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the current row on leave. The call also adds the row when the mark is not yet
    ''' listed.
    ''' </summary>
    Private Sub Combo_typ_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_typ.Leave
        List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
    End Sub

    Private Sub at0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles at0.Enter
        at0.SelectAll()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to the type list, and Down or Return moves to the second
    ''' thickness.
    ''' </summary>
    Private Sub at0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles at0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' カーソルキー
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyLeft As Integer = &H25
        Const vbKeyDown As Integer = &H28
        Const vbKeyReturn As Integer = 13
        Const vbKeyUp As Integer = &H26
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If

        If KeyCode = vbKeyUp Then
            Combo_typ.Focus()
        End If

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            at1.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If at0.SelectionStart = 0 Then
                Combo_typ.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the row's thickness text current after the first thickness is edited.
    ''' </summary>
    Private Sub at0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles at0.Leave
        List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
    End Sub

    ''' <summary>
    ''' An empty second thickness is filled with the first. Example: at0 = 150 makes at1 150,
    ''' already selected, so Return accepts it and any typing replaces it.
    ''' </summary>
    Private Sub at1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles at1.Enter

        If Len(Trim(at1.Text)) <= 0 Then at1.Text = at0.Text
        at1.SelectAll()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to at0, and Down or Return moves to the first bar size.
    ''' </summary>
    Private Sub at1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles at1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' カーソルキー
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyLeft As Integer = &H25
        Const vbKeyDown As Integer = &H28
        Const vbKeyReturn As Integer = 13
        Const vbKeyUp As Integer = &H26
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyUp Then
            at0.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tuk0.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If at1.SelectionStart = 0 Then
                at0.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the row's thickness text current after the second thickness is edited.
    ''' </summary>
    Private Sub at1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles at1.Leave
        List_no_Up(bfu.Text, at0.Text, at1.Text, Combo_koz.Text, "")
    End Sub


    ''' <summary>
    ''' Bar size fields start with "D". An empty or one-character field becomes "D", and the
    ''' selection starts after index 0 so only the digits are typed or replaced. Example: empty
    ''' gives "D", typing 13 gives "D13", and "D16" keeps its value with 16 selected.
    ''' </summary>
    Private Sub tuk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tuk0.Enter
        If Len(Trim(tuk0.Text)) <= 1 Then
            tuk0.Text = "D"
        End If
        tuk0.SelectionStart = 1
        tuk0.SelectionLength = Len(tuk0.Text)
        tuk0.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 goes back to at0, and Down or Return goes to the second size in the
    ''' same group.
    ''' </summary>
    Private Sub tuk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tuk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyLeft As Integer = &H25
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyReturn As Integer = 13
        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            at0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tuk1.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If tuk0.SelectionStart = 0 Then
                at0.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A field left holding only "D", or any single character, is emptied, so an untouched size
    ''' saves as blank.
    ''' </summary>
    Private Sub tuk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tuk0.Leave
        If Len(Trim(tuk0.Text)) <= 1 Then
            tuk0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as tuk0_Enter.
    ''' </summary>
    Private Sub tuk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tuk1.Enter

        If Len(Trim(tuk1.Text)) <= 1 Then
            tuk1.Text = "D"
        End If
        tuk1.SelectionStart = 1
        tuk1.SelectionLength = Len(tuk1.Text)
        tuk1.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to tuk0, and Down or Return goes on to the pitch field.
    ''' </summary>
    Private Sub tuk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tuk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyUp As Integer = &H26
        Const vbKeyDown As Integer = &H28
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            tuk0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tup.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If tuk1.SelectionStart = 0 Then
                tuk0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as tuk0_Leave.
    ''' </summary>
    Private Sub tuk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tuk1.Leave
        If Len(Trim(tuk1.Text)) <= 1 Then
            tuk1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Select all so a new pitch replaces the old one.
    ''' </summary>
    Private Sub tup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tup.Enter
        tup.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Return moves on to the next bar group, starting at tdk0.
    ''' </summary>
    Private Sub tup_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tup.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyUp As Integer = &H26
        Const vbKeyDown As Integer = &H28
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            tuk1.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tdk0.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If tup.SelectionStart = 0 Then
                tuk1.Focus()
            End If
        End If

    End Sub

    Private Sub tup_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tup.Leave

    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub tdk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdk0.Enter
        If Len(Trim(tdk0.Text)) <= 1 Then
            tdk0.Text = "D"
        End If
        tdk0.SelectionStart = 1
        tdk0.SelectionLength = Len(tdk0.Text)
        tdk0.Focus()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to tuk0, the matching field of the group above, rather than to the
    ''' previous field.
    ''' </summary>
    Private Sub tdk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tdk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            tuk0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tdk1.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If tdk0.SelectionStart = 0 Then
                tuk0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub tdk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdk0.Leave
        If Len(Trim(tdk0.Text)) <= 1 Then
            tdk0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub tdk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdk1.Enter

        If Len(Trim(tdk1.Text)) <= 1 Then
            tdk1.Text = "D"
        End If
        tdk1.SelectionStart = 1
        tdk1.SelectionLength = Len(tdk1.Text)
        tdk1.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to tdk0, and Down or Return goes to this group's pitch.
    ''' </summary>
    Private Sub tdk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tdk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If
        If KeyCode = vbKeyHome Then bfu.Focus()
        If KeyCode = vbKeyUp Then
            tdk0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            tdp.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If tdk1.SelectionStart = 0 Then
                tdk0.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub tdk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdk1.Leave
        If Len(Trim(tdk1.Text)) <= 1 Then
            tdk1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' An empty pitch takes the value of tup, so an equal pitch needs only Return.
    ''' </summary>
    Private Sub tdp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdp.Enter
        If Len(Trim(tdp.Text)) <= 0 Then
            tdp.Text = tup.Text
        End If
        tdp.SelectAll()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to tdk1, and Down or Return moves on to the cuk0 group.
    ''' </summary>
    Private Sub tdp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tdp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13


        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            tdk1.Focus()
        End If

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cuk0.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If tdp.SelectionStart = 0 Then
                tdk1.Focus()

            End If
        End If
    End Sub

    Private Sub tdp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdp.Leave

    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub cuk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cuk0.Enter
        If Len(Trim(cuk0.Text)) <= 1 Then
            cuk0.Text = "D"
        End If
        cuk0.SelectionStart = 1
        cuk0.SelectionLength = Len(cuk0.Text)
        cuk0.Focus()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to tdk0, the matching field of the group above.
    ''' </summary>
    Private Sub cuk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cuk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            tdk0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cuk1.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If cuk0.SelectionStart = 0 Then
                tdk0.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub cuk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cuk0.Leave
        If Len(Trim(cuk0.Text)) <= 1 Then
            cuk0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub cuk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cuk1.Enter

        If Len(Trim(cuk1.Text)) <= 1 Then
            cuk1.Text = "D"
        End If
        cuk1.SelectionStart = 1
        cuk1.SelectionLength = Len(cuk1.Text)
        cuk1.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to cuk0, and Down or Return goes to cup.
    ''' </summary>
    Private Sub cuk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cuk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyLeft As Integer = &H25
        Const vbKeyUp As Integer = &H26
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            cuk0.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cup.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If cuk1.SelectionStart = 0 Then
                cuk0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub cuk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cuk1.Leave
        If Len(Trim(cuk1.Text)) <= 1 Then
            cuk1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' An empty pitch here is filled from tup, the first group's pitch, not from tdp.
    ''' </summary>
    Private Sub cup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cup.Enter
        If Len(Trim(cup.Text)) <= 0 Then
            cup.Text = tup.Text
        End If
        cup.SelectAll()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to cuk1, and Down or Return moves to the last group at cdk0.
    ''' </summary>
    Private Sub cup_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cup.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            cuk1.Focus()
        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cdk0.Focus()
        End If
        If KeyCode = vbKeyLeft Then
            If cup.SelectionStart = 0 Then
                cuk1.Focus()
            End If
        End If

    End Sub

    Private Sub cup_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cup.Leave

    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub cdk0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdk0.Enter

        If Len(Trim(cdk0.Text)) <= 1 Then
            cdk0.Text = "D"
        End If
        cdk0.SelectionStart = 1
        cdk0.SelectionLength = Len(cdk0.Text)
        cdk0.Focus()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to cuk0, the matching field of the group above.
    ''' </summary>
    Private Sub cdk0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cdk0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13
        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyUp Then
            cuk0.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cdk1.Focus()

        End If
        If KeyCode = vbKeyLeft Then
            If cdk0.SelectionStart = 0 Then
                cuk0.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub cdk0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdk0.Leave
        If Len(Trim(cdk0.Text)) <= 1 Then
            cdk0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub cdk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdk1.Enter

        If Len(Trim(cdk1.Text)) <= 1 Then
            cdk1.Text = "D"
        End If
        cdk1.SelectionStart = 1
        cdk1.SelectionLength = Len(cdk1.Text)
        cdk1.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to cdk0, and Down or Return goes to cdp.
    ''' </summary>
    Private Sub cdk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cdk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13


        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            cdk0.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            cdp.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If cdk1.SelectionStart = 0 Then
                cdk0.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub cdk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdk1.Leave

        If Len(Trim(cdk1.Text)) <= 1 Then
            cdk1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' An empty pitch is filled from tdp, the pitch of the group that pairs with this one.
    ''' </summary>
    Private Sub cdp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdp.Enter
        If Len(Trim(cdp.Text)) <= 0 Then
            cdp.Text = tdp.Text
        End If
        cdp.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Return goes back to bfu, which closes the main input cycle that starts at bfu.
    ''' </summary>
    Private Sub cdp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cdp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13
        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyUp Then
            cdk1.Focus()
        End If

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            bfu.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If cdp.SelectionStart = 0 Then
                cdk1.Focus()

            End If
        End If
    End Sub

    Private Sub cdp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdp.Leave

    End Sub

    ''' <summary>
    ''' Select all so a new count replaces the old one.
    ''' </summary>
    Private Sub sho_n_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sho_n.Enter
        sho_n.SelectAll()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to cdk0, and Down or Return goes to sho_k.
    ''' </summary>
    Private Sub sho_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sho_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13


        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If

        If KeyCode = vbKeyUp Then
            cdk0.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            sho_k.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If sho_n.SelectionStart = 0 Then
                cdk0.Focus()

            End If
        End If
    End Sub

    Private Sub sho_n_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sho_n.Leave
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub sho_k_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sho_k.Enter
        If Len(Trim(sho_k.Text)) <= 1 Then
            sho_k.Text = "D"
        End If
        sho_k.SelectionStart = 1
        sho_k.SelectionLength = Len(sho_k.Text)
        sho_k.Focus()
    End Sub

    ''' <summary>
    ''' Up or Left at caret 0 returns to sho_n, and Down or Return moves to the kho_n group.
    ''' </summary>
    Private Sub sho_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sho_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13

        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyUp Then
            sho_n.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            kho_n.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If sho_k.SelectionStart = 0 Then
                sho_n.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub sho_k_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sho_k.Leave
        If Len(Trim(sho_k.Text)) <= 1 Then
            sho_k.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Select all so a new count replaces the old one.
    ''' </summary>
    Private Sub kho_n_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kho_n.Enter
        kho_n.SelectAll()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to sho_n, and Down or Return goes to kho_k.
    ''' </summary>
    Private Sub kho_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kho_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25
        ' カーソルキー

        Const vbKeyReturn As Integer = 13

        If KeyCode = vbKeyEnd Then
            Me.Close()

        End If

        If KeyCode = vbKeyHome Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyUp Then
            sho_n.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            kho_k.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If kho_n.SelectionStart = 0 Then
                sho_n.Focus()

            End If
        End If
    End Sub

    Private Sub kho_n_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kho_n.Leave
    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as the other bar size fields.
    ''' </summary>
    Private Sub kho_k_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kho_k.Enter
        If Len(Trim(kho_k.Text)) <= 1 Then
            kho_k.Text = "D"
        End If
        kho_k.SelectionStart = 1
        kho_k.SelectionLength = Len(kho_k.Text)
        kho_k.Focus()
    End Sub

    ''' <summary>
    ''' Down or Return goes back to bfu, which ends this second input cycle.
    ''' </summary>
    Private Sub kho_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kho_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyDown As Integer = &H28
        Const vbKeyUp As Integer = &H26
        Const vbKeyLeft As Integer = &H25

        ' カーソルキー

        Const vbKeyReturn As Integer = 13
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If

        If KeyCode = vbKeyUp Then
            kho_n.Focus()
        End If

        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            bfu.Focus()
        End If

        If KeyCode = vbKeyLeft Then
            If kho_k.SelectionStart = 0 Then
                kho_n.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-character clearing as the other bar size fields.
    ''' </summary>
    Private Sub kho_k_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kho_k.Leave
        If Len(Trim(kho_k.Text)) <= 1 Then
            kho_k.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Master_Potision must be set before Set_ListBox_Master runs, because it chooses which master
    ''' is listed.
    ''' </summary>
    Private Sub Zcon_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zcon.Enter
        Master_Potision = "Zcon"
        Set_ListBox_Master()
        Zcon.SelectAll()
    End Sub

    ''' <summary>
    ''' Up and Left at caret 0 go to the first joint list, and Down or Return goes to Zwak.
    ''' </summary>
    Private Sub Zcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zcon.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyEnd As Integer = &H23
        Const vbKeyHome As Integer = &H24
        Const vbKeyUp As Integer = &H26
        Const vbKeyDown As Integer = &H28
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13
        ' カーソルキー
        If KeyCode = vbKeyEnd Then
            Me.Close()
        End If
        If KeyCode = vbKeyHome Then
            bfu.Focus()
        End If
        If KeyCode = vbKeyUp Then
            Combo_jt_tu0.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            Zwak.Focus()

        End If

        If KeyCode = vbKeyLeft Then
            If Zcon.SelectionStart = 0 Then
                Combo_jt_tu0.Focus()

            End If
        End If
    End Sub

    Private Sub Zcon_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zcon.Leave

    End Sub

    ''' <summary>
    ''' Same as Zcon_Enter, but it lists the formwork master.
    ''' </summary>
    Private Sub Zwak_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zwak.Enter
        Master_Potision = "Zwak"
        Set_ListBox_Master()
        Zwak.SelectAll()
    End Sub

    ''' <summary>
    ''' Only Up, Down, Return and Left are handled here. End and Home do nothing in this field.
    ''' </summary>
    Private Sub Zwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Const vbKeyUp As Integer = &H26
        Const vbKeyDown As Integer = &H28
        Const vbKeyLeft As Integer = &H25
        Const vbKeyReturn As Integer = 13
        ' カーソルキー
        If KeyCode = vbKeyUp Then
            Zcon.Focus()

        End If
        If KeyCode = vbKeyDown Or KeyCode = vbKeyReturn Then
            bfu.Focus()

        End If
        If KeyCode = vbKeyLeft Then
            If Zwak.SelectionStart = 0 Then
                Zcon.Focus()

            End If
        End If
    End Sub

    Private Sub Zwak_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zwak.Leave

    End Sub

    ''' <summary>
    ''' Copies the clicked item, trimmed, into the field chosen by Master_Potision. After Zcon is
    ''' filled, focus moves on to Zwak, and after Zwak is filled, focus stays in the list.
    ''' </summary>
    Private Sub ListBox_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click
        If ListBox_mas.SelectedIndex < 0 Then Exit Sub
        Select Case Master_Potision
            Case "Zcon"
                Zcon.Text = Trim(ListBox_mas.Items(ListBox_mas.SelectedIndex))
                Zwak.Focus()
            Case "Zwak"
                Zwak.Text = Trim(ListBox_mas.Items(ListBox_mas.SelectedIndex))
        End Select
    End Sub
    ''' <summary>
    ''' Lists the chosen master with one item per non-blank line, made from fields 2 to 6 joined by
    ''' "_". Example: fields a, b, c, d and e give "a_b_c_d_e", which is the text a click then
    ''' copies.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        Dim ii As Short = 0

        ' Cleared first so the list never mixes the two masters.
        ListBox_mas.Items.Clear()
        Select Case Master_Potision
            Case "Zcon"
                Dim N As Short = 15
                ' With N = 15 the field array has 16 slots. It is reused for every line without
                ' ReDim.
                Dim Member(N) As Object
                ' The loop runs to the upper bound inclusive, and blank or unfilled entries are
                ' skipped.
                For ii = 0 To mas_con_n
                    If Len(Trim(mas_con_nam(ii))) > 0 Then
                        Line_Analysis_IO(mas_con_nam(ii), Member, N)
                        ListBox_mas.Items.Add(Member(2) & "_" & Member(3) & "_" & Member(4) & "_" & Member(5) & "_" & Member(6))
                    End If
                Next
            Case "Zwak"
                Dim N As Short = 15
                Dim Member(N) As Object
                ' Same loop as the concrete case, over the formwork master array.
                For ii = 0 To mas_wak_n
                    If Len(Trim(mas_wak_nam(ii))) > 0 Then
                        Line_Analysis_IO(mas_wak_nam(ii), Member, N)
                        ListBox_mas.Items.Add(Member(2) & "_" & Member(3) & "_" & Member(4) & "_" & Member(5) & "_" & Member(6))
                    End If
                Next
        End Select

    End Sub

End Class
