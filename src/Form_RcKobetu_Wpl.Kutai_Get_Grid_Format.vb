' Loads, resets and lays out the wall-plate data for one division number on this form.
' Rc_Kobetu_Wpl_Development splits an input file into one temp file per division, and
' Manual_Kutai_Get later reads one such file back. Manual_Kutai_Get dispatches each line on its
' keyword field to fill text boxes, the main grid row at DataGrid1_Cell_Y and the opening and slit
' grids, then recalculates. Clr_Text resets the controls before each load. Set_DataGrid_Format has
' to run before the grids are used, because it swaps named placeholder columns for combo box
' columns at the same positions. The temp-file name pattern, built from Data_Dir, Taitol and
' Set_Ident_Code, is shared by the writer and the reader.
Option Strict Off
Option Explicit On
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    '... Grid関連 ...

    Private Sub Manual_Kutai_Get(ByVal In_no As String, _
                                 ByVal In_mod As String)

        ' Passing "0" keeps column 0 (the number cell) of the current main-grid row, and only "1"
        ' clears it. Everything else is cleared even when In_no turns out blank below, so a blank
        ' number leaves an empty form.
        Call Clr_Text("0") '... Checkデータ有の場合、初期状態に戻さない ...

        If Len(Trim(In_no)) <= 0 Then Exit Sub

        Dim File_nam As String = ""

        ' Outside "Copy" mode the name matches the one Rc_Kobetu_Wpl_Development writes, so both
        ' must change together.
        If In_mod = "Copy" Then
            File_nam = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            File_nam = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If

        ' A missing or zero-length file exits without calling Calc_Keisan, leaving the cleared
        ' form as it is.
        If Len(Dir(File_nam)) <= 0 Then Exit Sub
        If FileLen(File_nam) <= 0 Then Exit Sub

        ' File number 201 stays apart from numbers 1 and 11, which Rc_Kobetu_Wpl_Development uses.
        FileOpen(201, File_nam, OpenMode.Input)

        Dim i As Short
        ' The bound is inclusive, so Datas holds 41 fields, 0 to 40.
        Dim Datas_n As Short = 40
        Dim Datas(Datas_n) As Object

        Dim Data_Line As String = ""
        Dim Wrds As String = ""
        Dim Wrd_1 As String = ""

        Dim Wid_Opn_FY_Cnt As Integer
        Dim Grid_Opn_Cnt As Integer = 0
        Dim Grid_Srt_Cnt As Integer = 0

        While Not EOF(201)
            '--------------------------------------------------------------------------------
            '   タイトル行   
            '   区分番号 , 上部梁配置, 上部梁鉄筋径区分, 上部梁主筋本数, 上部梁幅, 上部梁成, 上部梁かぶり, 
            '   下部梁配置, 下部梁鉄筋径区分, 下部梁主筋本数, 下部梁かぶり, 
            '   梁増打配置, 梁増打鉄筋径区分, 梁増打本数, 
            '   i端柱配置, i端柱鉄筋径区分, i端柱主筋本数, i端柱幅, i端柱成, i端柱かぶり, 
            '   j端柱配置, j端柱鉄筋径区分, j端柱主筋本数, j端柱幅, j端柱成, j端柱かぶり, 
            '   壁配置, 壁筋鉄筋径区分, 壁筋本数, 外壁囲い筋径区分, 外壁囲い筋本数, 
            '   袖垂壁配置, 袖垂壁主筋径区分, 袖垂壁主筋本数, 袖垂壁幅筋径区分, 袖垂壁幅主筋本数, 袖垂壁補強筋径区分, 袖垂壁補強筋本数, 
            '   開口配置,x開口配置, x端部すき間, y端部すき間, 開口幅, 開口高さ   
            '   スリット配置, 芯か, 位置, 深さ, 幅, 鉄筋本数
            '--------------------------------------------------------------------------------
            Data_Line = LineInput(201)

            ' ReDim without Preserve empties the array for each line, so a short line cannot
            ' inherit fields from the previous one.
            ReDim Datas(Datas_n)

            Call Line_Analysis_IO(Data_Line, Datas, Datas_n)

            Wrds = Datas(1)
            Wrd_1 = Datas(2)

            ' Datas(1) is the record keyword. The Case strings are compared exactly, so full-width
            ' characters such as in "ｉ端柱配置" must match the file byte for byte.
            Select Case Wrds
                Case Is = "区分番号"
                    ' The number cell is written only for a non-blank, non-Copy mode, so a copied
                    ' record keeps the target row's own number.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1.Item(0, DataGrid1_Cell_Y).Value = Datas(0) '... No ...
                    End If
                    ' Grid column i takes field i+2. For example, column 1 gets Datas(3), the same
                    ' value shown in Label_Wpl.
                    For i = 1 To Grid1_Col_n
                        DataGridView1.Item(i, DataGrid1_Cell_Y).Value = Datas(i + 2)
                    Next i
                    Label_Wpl.Text = Datas(3)
                    znm_dn.Text = "▽" & Datas(5)
                    znm_up.Text = "▽" & Datas(6)

                    ' Set_Wpl_Ele reads the label back from the grid row at CurrentCellAddress.Y,
                    ' not from DataGrid1_Cell_Y, and overwrites what was just set.
                    Call Set_Wpl_Ele()

                Case Is = "壁配置"
                    Combo_calc.Text = Datas(2)
                    Combo_hou.Text = Datas(3)
                    inam.Text = Datas(4)
                    spn.Text = Datas(5)
                    jnam.Text = Datas(6)
                    kai.Text = Datas(7)
                    uch_w.Text = Datas(8)
                    uch_h.Text = Datas(9)
                Case Is = "ｉ端柱配置"
                    cfuL.Text = Datas(2)
                    cyoL.Text = Datas(3)
                    croL.Text = Datas(4)
                    cwL.Text = Datas(5)
                    ctL.Text = Datas(6)
                Case Is = "ｊ端柱配置"
                    cfuR.Text = Datas(2)
                    cyoR.Text = Datas(3)
                    croR.Text = Datas(4)
                    cwR.Text = Datas(5)
                    ctR.Text = Datas(6)
                Case Is = "上部梁配置"
                    gfuU.Text = Datas(2)
                    glvU.Text = Datas(3)
                    gdU.Text = Datas(4)
                    gtU.Text = Datas(5)
                Case Is = "下部梁配置"
                    gfuD.Text = Datas(2)
                    glvD.Text = Datas(3)
                    gtD.Text = Datas(4)
                Case Is = "梁増打配置"
                    mas_fu.Text = Datas(2)
                    mas_h.Text = Datas(3)

                Case Is = "袖垂腰壁配置"
                    wlL.Text = Datas(2)
                    wlR.Text = Datas(3)
                    wlU.Text = Datas(4)
                    wlD.Text = Datas(5)
                    thn.Text = Datas(6)
                    thk.Text = Datas(7)
                    yhn.Text = Datas(8)
                    yhk.Text = Datas(9)
                    Combo_futa.Text = Datas(10)

                Case Is = "開口配置"
                    ' An opening line becomes a grid row only when field 6 is non-blank.
                    ' Grid_Opn_Cnt, which starts at 0, chooses the row written, not the index
                    ' returned by Rows.Add.
                    If Len(Trim(Datas(6))) > 0 Then
                        DataGridView_Opn.Rows.Add()
                        For i = 0 To Grid_Opn_Col_n
                            ' As in the main grid, column i takes field i+2 for columns 0 to
                            ' Grid_Opn_Col_n inclusive.
                            DataGridView_Opn.Item(i, Grid_Opn_Cnt).Value = Datas(i + 2)
                        Next i
                        Grid_Opn_Cnt += 1
                    End If

                Case Is = "スリット配置"

                    Dim Ele_Wd_k_Flg As Integer = 0
                    ' Counts the Ele_k separators in the raw line, one character at a time. The
                    ' count selects the field layout used below.
                    For Wid_Opn_FY_Cnt = 1 To Len(Data_Line)
                        If Mid(Data_Line, Wid_Opn_FY_Cnt, 1) = Ele_k Then Ele_Wd_k_Flg += 1
                    Next

                    ' A line with exactly 12 separators uses the explicit column mapping. Any
                    ' other count, for example 13, uses the generic i+2 mapping in the Else
                    ' branch.
                    If Ele_Wd_k_Flg = 12 Then

                        ' In this layout the slit direction is field 2, and a blank value skips
                        ' the line.
                        If Len(Trim(Datas(2))) > 0 Then

                            DataGridView_Srt.Rows.Add()
                            '' ↓2011/06/08変更 -------------------------------------------
                            If Datas(2) = "下端" Then Datas(2) = "水平"

                            ' Column 0 is not written here. Columns 1 and 2 take fields 2 and 3,
                            ' column 3 is blanked, and columns 4 to 12 take the field with the
                            ' same index.
                            DataGridView_Srt.Item(1, Grid_Srt_Cnt).Value = Datas(2)   '..鉛直・水平 
                            DataGridView_Srt.Item(2, Grid_Srt_Cnt).Value = Datas(3)
                            DataGridView_Srt.Item(3, Grid_Srt_Cnt).Value = ""
                            DataGridView_Srt.Item(4, Grid_Srt_Cnt).Value = Datas(4)
                            DataGridView_Srt.Item(5, Grid_Srt_Cnt).Value = Datas(5)
                            DataGridView_Srt.Item(6, Grid_Srt_Cnt).Value = Datas(6)
                            DataGridView_Srt.Item(7, Grid_Srt_Cnt).Value = Datas(7)
                            DataGridView_Srt.Item(8, Grid_Srt_Cnt).Value = Datas(8)
                            DataGridView_Srt.Item(9, Grid_Srt_Cnt).Value = Datas(9)   '..差筋か所  

                            DataGridView_Srt.Item(10, Grid_Srt_Cnt).Value = Datas(10) '･一般
                            DataGridView_Srt.Item(11, Grid_Srt_Cnt).Value = Datas(11) '･指定
                            DataGridView_Srt.Item(12, Grid_Srt_Cnt).Value = Datas(12)
                            Grid_Srt_Cnt += 1
                        End If

                    Else

                        ' The generic layout treats a blank field 3 as an empty slit line and
                        ' skips it.
                        If Len(Trim(Datas(3))) > 0 Then

                            DataGridView_Srt.Rows.Add()
                            For i = 0 To Grid_Srt_Col_n
                                DataGridView_Srt.Item(i, Grid_Srt_Cnt).Value = Datas(i + 2)
                            Next i
                            Grid_Srt_Cnt += 1
                        End If
                    End If

            End Select

        End While

        ' The file is closed before Calc_Keisan runs, so the recalculation works only on the
        ' filled controls.
        FileClose(201)

        Call Calc_Keisan()

    End Sub


    ''' <summary>
    ''' Flg "1" also blanks the number cell of the current main-grid row, and any other value leaves
    ''' it alone.
    ''' </summary>
    Private Sub Clr_Text(ByVal Flg As String)

        If Flg = "1" Then DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""

        Combo_calc.Text = ""
        ' SelectedIndex -1 deselects the list item rather than only blanking the text.
        Combo_hou.SelectedIndex = -1
        inam.Text = ""
        jnam.Text = ""
        spn.Text = ""
        znm_up.Text = ""
        znm_dn.Text = ""
        kai.Text = ""
        uch_w.Text = ""
        uch_h.Text = ""

        cfuL.Text = ""
        cyoL.Text = ""
        croL.Text = ""
        cwL.Text = ""
        ctL.Text = ""

        cfuR.Text = ""
        cyoR.Text = ""
        croR.Text = ""
        cwR.Text = ""
        ctR.Text = ""

        gfuU.Text = ""
        glvU.Text = ""
        gdU.Text = ""
        gtU.Text = ""
        gfuD.Text = ""
        glvD.Text = ""
        gtD.Text = ""

        wlL.Text = ""
        wlR.Text = ""
        wlU.Text = ""
        wlD.Text = ""
        thn.Text = ""
        thk.Text = ""
        yhn.Text = ""
        yhk.Text = ""
        Combo_futa.Text = ""

        Label_Wpl.Text = ""
        mas_fu.Text = ""
        mas_h.Text = ""

        atu.Text = ""

        typ.Text = ""
        tk0.Text = ""
        tk1.Text = ""
        t_p.Text = ""
        yk0.Text = ""
        yk1.Text = ""
        y_p.Text = ""

        ' Each small grid is emptied, its tracked cell reset to (0,0), and left with one blank
        ' row.
        DataGridView_Opn.Rows.Clear()
        Grid_Opn_Cell_X = 0
        Grid_Opn_Cell_Y = 0
        DataGridView_Opn.RowCount = 1

        DataGridView_Srt.Rows.Clear()
        Grid_Srt_Cell_X = 0
        Grid_Srt_Cell_Y = 0
        DataGridView_Srt.RowCount = 1

        ' Resets these labels to LightGray.
        Label_spn.BackColor = Color.LightGray
        Label_i.BackColor = Color.LightGray
        Label_j.BackColor = Color.LightGray
        Label_Gd.BackColor = Color.LightGray
        Label_Gu.BackColor = Color.LightGray
        Label_Cl.BackColor = Color.LightGray
        Label_Cr.BackColor = Color.LightGray
        Label_Gmas.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' The order matters here: Wpl_Ele_Get must fill the Wpl_Rc_* and Wpl_Bar_* values before they
    ''' are copied into the text boxes.
    ''' </summary>
    Private Sub Set_Wpl_Ele()

        ' The key is column 1 of whichever row holds the current cell.
        Label_Wpl.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

        Call Wpl_Ele_Get(Label_Wpl.Text)

        atu.Text = Wpl_Rc_atu

        typ.Text = Wpl_Rc_Typ
        tk0.Text = Wpl_Bar_tk0
        tk1.Text = Wpl_Bar_tk1
        t_p.Text = Wpl_Bar_t_p
        yk0.Text = Wpl_Bar_yk0
        yk1.Text = Wpl_Bar_yk1
        y_p.Text = Wpl_Bar_y_p

    End Sub

    ''' <summary>
    ''' Each line whose text before the first Ele_k is non-blank belongs to that division. A line
    ''' containing "区分番号" anywhere starts a new division file, and later lines are copied only while
    ''' their number equals the current one. For example, header "A1", then lines "A1" and "B2",
    ''' writes two lines to A1's file and drops the B2 line.
    ''' </summary>
    Private Sub Rc_Kobetu_Wpl_Development(ByVal In_path As String)

        If Len(Dir(In_path)) <= 0 Then Exit Sub
        If FileLen(In_path) <= 0 Then Exit Sub

        FileOpen(11, In_path, OpenMode.Input)

        Dim Data_Line As String
        Dim Dvs_No As String = ""

        While Not EOF(11)

            Data_Line = LineInput(11)

            ' Lines without a separator are skipped entirely.
            If InStr(1, Data_Line, Ele_k) <> 0 Then

                Dim Wk_Dvs_No As String = ""
                Wk_Dvs_No = Mid(Data_Line, 1, InStr(1, Data_Line, Ele_k) - 1)

                If Len(Trim(Wk_Dvs_No)) > 0 Then

                    If InStr(1, Data_Line, "区分番号") <> 0 Then
                        ' File 1 is closed only once a division file has been opened, that is,
                        ' when Dvs_No is non-empty.
                        If Dvs_No.Length > 0 Then FileClose(1)
                        Dvs_No = Wk_Dvs_No
                        '--- 区分毎にファイルを作成 ---
                        Dim D_Fil As String = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Dvs_No) & ".tmp"

                        ' Output mode replaces any earlier temp file of the same division.
                        FileOpen(1, D_Fil, OpenMode.Output)
                        PrintLine(1, Data_Line)
                    Else
                        If Wk_Dvs_No = Dvs_No Then
                            PrintLine(1, Data_Line)
                        End If
                    End If
                End If
            End If
        End While

        FileClose(1)
        FileClose(11)

    End Sub

    Private Sub Set_DataGrid_Format()

        '---DataGridView1-----------------
        '
        '   " 記号","断面,"柱幅,"柱成,"主筋本数,"o/i/m",備　考,"主筋径,"せん断筋経,"せん断筋割（上ｐ),"せん断筋割（中ｐ),"せん断筋割（下ｐ),
        '---------------------------------
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen

        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

        Dim Col_No As Short
        ' The loop bound is inclusive, so the grid needs at least Grid1_Col_n + 1 columns.
        For Col_No = 0 To Grid1_Col_n
            DataGridView1.Columns(Col_No).SortMode = DataGridViewColumnSortMode.NotSortable

            DataGridView1.Columns(Col_No).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next Col_No

        '
        '------DataGridView_Opn-------------------------------------------------------
        '   開口配置, 形状, ｘ位置, Y位置, ｘ幅, Y高さ, 
        '       中央幅上下, 中央幅左右, 構造スリット,端部すき間上下,  端部すき間左右,  面内開口? 
        '-----------------------------------------------------------------------------
        DataGridView_Opn.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Opn.Columns(2).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Opn.Columns(3).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Opn.Columns(4).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(11).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(12).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(13).DefaultCellStyle.BackColor = Color.LightYellow

        Dim D_Col_No As Short

        For D_Col_No = 0 To Grid_Opn_Col_n

            DataGridView_Opn.Columns(D_Col_No).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Opn.Columns(D_Col_No).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView_Opn.Columns(D_Col_No).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next D_Col_No

        ' Opening-shape choices. The first item is a single space, giving a selectable blank.
        Dim cbc_cnm As New DataGridViewComboBoxColumn
        cbc_cnm.Items.Add(" ")
        cbc_cnm.Items.Add("扉窓")
        cbc_cnm.Items.Add("窓扉")
        cbc_cnm.Items.Add("窓扉窓")
        cbc_cnm.Items.Add("扉窓扉")

        cbc_cnm.DataPropertyName = "O_Column"

        ' Inserting at the placeholder's index and then removing the placeholder puts the combo
        ' column in the same position. DataPropertyName carries the binding name over. Column
        ' indexes used elsewhere stay unchanged.
        DataGridView_Opn.Columns.Insert(DataGridView_Opn.Columns("O_Column").Index, cbc_cnm)
        DataGridView_Opn.Columns.Remove("O_Column")
        cbc_cnm.Name = "形状"
        ' Index 1 is where "O_Column" sat, which is now the shape combo column.
        DataGridView_Opn.Columns(1).Width = 70

        '
        '------DataGridView_Srt-------------------------------------------------------
        ' "スリット配置", "芯か", "位置", "深さ", "幅", "鉄筋本数, 鉄筋径区分, 鉄筋本数
        '-----------------------------------------------------------------------------
        DataGridView_Srt.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(1).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Srt.Columns(2).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Srt.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Srt.Columns(6).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(9).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(10).DefaultCellStyle.BackColor = SystemColors.Info
        DataGridView_Srt.Columns(11).DefaultCellStyle.BackColor = SystemColors.Info

        Dim cbc_S_jk As New DataGridViewComboBoxColumn
        cbc_S_jk.Items.Add(" ")
        cbc_S_jk.Items.Add("鉛直")
        cbc_S_jk.Items.Add("水平")

        cbc_S_jk.DataPropertyName = "S_Column1"

        ' The same insert-then-remove swap as above. The width below assumes "S_Column1" was at
        ' index 1.
        DataGridView_Srt.Columns.Insert(DataGridView_Srt.Columns("S_Column1").Index, cbc_S_jk)
        DataGridView_Srt.Columns.Remove("S_Column1")
        cbc_S_jk.Name = "鉛直･水平"
        DataGridView_Srt.Columns(1).Width = 70


        ' The combo column was inserted after the first opening-grid loop, so this pass is what
        ' gives it the non-sortable, centred settings.
        For D_Col_No = 0 To Grid_Opn_Col_n

            DataGridView_Opn.Columns(D_Col_No).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Opn.Columns(D_Col_No).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView_Opn.Columns(D_Col_No).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next D_Col_No

        Dim cbc_Ssk As New DataGridViewComboBoxColumn
        cbc_Ssk.Items.Add("")
        cbc_Ssk.Items.Add("拾う")
        cbc_Ssk.Items.Add("拾わない")

        cbc_Ssk.DataPropertyName = "S_Column8"

        ' This swap sets the width at index 9, which assumes "S_Column8" was at index 9. That is
        ' the column Manual_Kutai_Get fills from Datas(9).
        DataGridView_Srt.Columns.Insert(DataGridView_Srt.Columns("S_Column8").Index, cbc_Ssk)
        DataGridView_Srt.Columns.Remove("S_Column8")
        cbc_Ssk.Name = "差筋か所"
        DataGridView_Srt.Columns(9).Width = 70


        For D_Col_No = 0 To Grid_Srt_Col_n
            DataGridView_Srt.Columns(D_Col_No).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Srt.Columns(D_Col_No).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next D_Col_No

        ' Cell text is centred only for columns 1 to Grid_Srt_Col_n - 1, so the first and last
        ' columns keep the default alignment.
        For D_Col_No = 1 To Grid_Srt_Col_n - 1
            DataGridView_Srt.Columns(D_Col_No).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next D_Col_No

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' Integer division by &H100000 maps MouseButtons.Left (&H100000) to 1 and Right (&H200000)
        ' to 2.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' On a right click, the context menu opens at the cursor's screen position.
        If Button = 2 Then
            Dim P As Point

            P = Control.MousePosition
            ContextMenuStrip1.Show(P)
        End If
    End Sub

    ''' <summary>
    ''' Rows.Insert puts a blank row at the current row's index, pushing the current row and all
    ''' rows below it down by one.
    ''' </summary>
    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        Dim row As Integer

        '... 選択行を取得 ...
        row = DataGridView1.CurrentCell.RowIndex

        '... 選択行の上に行を追加 ...
        DataGridView1.Rows.Insert(row)

    End Sub

End Class
