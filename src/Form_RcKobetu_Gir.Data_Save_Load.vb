' Saves and restores one beam entry of the form through per-entry temp files in Data_Dir\Temp,
' each named from Taitol and Set_Ident_Code of the key in column 0 of DataGridView1.
' Rc_Kobetu_Gir_Put writes the current row and the form inputs as tagged lines. Connection_Data
' joins the temp files in grid order into Data_path, and Rc_Kobetu_Gir_Development splits such a
' combined file back into per-key files. Manual_Kutai_Get refills the inputs from one file and
' recalculates. File number 11 is shared, so these routines must not overlap.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current DataGridView1 row and all input controls to that row's temp file,
    ''' replacing its previous contents. Each line has the form key, Ele_k, tag, then
    ''' Ele_k-separated fields.
    ''' </summary>
    Private Sub Rc_Kobetu_Gir_Put()                     '　梁　ファイル書込み
        ' A row with a blank key has no file name, so nothing is written.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Exit Sub
        End If
        Dim In_No As String, Pri_Dat As String
        Dim Ki_Zet As Double
        ' Every line is prefixed with this key and separator, so Manual_Kutai_Get sees the key at
        ' In_Dat(0), the tag at In_Dat(1) and the data from In_Dat(2).
        In_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Dim Out_Path As String = ""
        Out_Path = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp"
        Dim i As Short, j As Short
        FileOpen(11, Out_Path, OpenMode.Output)

        '1.区分番号
        Pri_Dat = In_No & "区分番号"
        ' Columns run from 0 through Grid1_Col_n inclusive, so the key is repeated as the first
        ' data field and the reader takes column k from In_Dat(k + 2).
        For j = 0 To Grid1_Col_n
            Pri_Dat = Pri_Dat & Ele_k & DataGridView1.Item(j, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, Pri_Dat)

        '2.梁配置
        Pri_Dat = In_No & "梁配置"
        ' Field order here must match the reader, which maps Combo_calc through jnam to In_Dat(2)
        ' through In_Dat(8).
        Pri_Dat = Pri_Dat & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text
        Pri_Dat = Pri_Dat & Ele_k & gfu.Text & Ele_k & glv.Text & Ele_k & inam.Text & Ele_k & spn.Text & Ele_k & jnam.Text
        PrintLine(11, Pri_Dat)

        '3.節点配置
        Pri_Dat = In_No & "節点配置"
        ' The 23 fields written across these lines come back as In_Dat(2) through In_Dat(24) in
        ' the same order.
        Pri_Dat = Pri_Dat & Ele_k & cfuLu.Text & Ele_k & cfuRu.Text
        Pri_Dat = Pri_Dat & Ele_k & gfuL.Text & Ele_k & gfuR.Text & Ele_k & glvL.Text & Ele_k & glvR.Text
        Pri_Dat = Pri_Dat & Ele_k & cfuLd.Text & Ele_k & cfuRd.Text & Ele_k & cyoL.Text & Ele_k & cyoR.Text
        Pri_Dat = Pri_Dat & Ele_k & croL.Text & Ele_k & croR.Text & Ele_k & cwL.Text & Ele_k & uch.Text & Ele_k & cwR.Text
        Pri_Dat = Pri_Dat & Ele_k & ffuL.Text & Ele_k & ffuR.Text & Ele_k & flvL.Text & Ele_k & flvR.Text
        Pri_Dat = Pri_Dat & Ele_k & fyoL.Text & Ele_k & fyoR.Text & Ele_k & froL.Text & Ele_k & froR.Text
        PrintLine(11, Pri_Dat)

        '4.梁絶対座標値
        Get_Zettai_Lvl(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value), Ki_Zet)
        Pri_Dat = In_No & "梁絶対座標値"
        ' Four empty fields come before the two level values. Manual_Kutai_Get has no branch for
        ' this tag, so the record is not read back.
        Pri_Dat = Pri_Dat & Ele_k & "" & Ele_k & "" & Ele_k & "" & Ele_k & ""
        Pri_Dat = Pri_Dat & Ele_k & Ki_Zet & Ele_k & Ki_Zet
        PrintLine(11, Pri_Dat)

        '5.増打ち配置
        For j = 0 To DataGridView_Gmas.RowCount - 1
            ' Only rows whose column 0 has text are saved. The slab and wall loops below test
            ' column 1 instead, and the reader applies the same tests to In_Dat(2) and In_Dat(3).
            If Len(Trim(DataGridView_Gmas.Item(0, j).Value)) <= 0 Then

            Else
                Pri_Dat = In_No & "増打ち配置"
                For i = 0 To Grid_Gmas_Col_n
                    Pri_Dat = Pri_Dat & Ele_k & DataGridView_Gmas.Item(i, j).Value
                Next
                PrintLine(11, Pri_Dat)
            End If
        Next

        '6.スラブ配置
        For j = 0 To DataGridView_Slb.RowCount - 1
            If Len(Trim(DataGridView_Slb.Item(1, j).Value)) <= 0 Then

            Else
                Pri_Dat = In_No & "スラブ配置"
                For i = 0 To Grid_Slb_Col_n
                    Pri_Dat = Pri_Dat & Ele_k & DataGridView_Slb.Item(i, j).Value
                Next
                PrintLine(11, Pri_Dat)
            End If
        Next

        '7.壁配置
        For j = 0 To DataGridView_Wal.RowCount - 1
            If Len(Trim(DataGridView_Wal.Item(1, j).Value)) <= 0 Then

            Else
                Pri_Dat = In_No & "壁配置"
                For i = 0 To Grid_Wal_Col_n
                    Pri_Dat = Pri_Dat & Ele_k & DataGridView_Wal.Item(i, j).Value
                Next
                PrintLine(11, Pri_Dat)
            End If
        Next
        FileClose(11)
    End Sub

    ''' <summary>
    ''' Builds the combined data file by appending every row's temp file, in DataGridView1 row
    ''' order, into Taitol_Work.tmp, then moving that file to Data_path.
    ''' </summary>
    Private Sub Connection_Data()                           '個別　Tempファイル統合
        Dim Out_Path As String
        Dim Pri_Dat As String
        Pri_Dat = ""
        Out_Path = Data_Dir & "\Temp\" & Taitol & "_Work.tmp"
        FileOpen(11, Out_Path, OpenMode.Output)
        Dim In_Path As String
        Dim i As Integer, j As Integer

        ' Rows with a blank key, without a temp file, or with an empty temp file add nothing to
        ' the output.
        For i = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(0, i).Value)) <= 0 Then      '空白
                GoTo Connection_Data_next
            Else
                In_Path = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, i).Value)) & ".tmp"
                If Len(Dir(In_Path)) <= 0 Then
                    GoTo Connection_Data_next
                Else
                    If FileLen(In_Path) > 0 Then
                        FileOpen(1, In_Path, OpenMode.Input)
                        Do Until EOF(1)
                            Pri_Dat = LineInput(1)
                            ' Blank lines are dropped, so the combined file holds only records.
                            If Len(Trim(Pri_Dat)) > 0 Then
                                PrintLine(11, Pri_Dat)
                            End If
                            j += 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
Connection_Data_next:

        Next
        FileClose(11)

        ' Data_path is replaced only when the work file has content. If every temp file was
        ' missing or empty, the existing data file is kept.
        If Len(Dir(Out_Path)) <= 0 Then
        Else
            If FileLen(Out_Path) > 0 Then
                If Len(Dir(Data_path)) > 0 Then
                    ' Rename raises an error when the target already exists, so the old file is
                    ' deleted first.
                    Kill(Data_path)
                End If
                Rename(Out_Path, Data_path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the inputs, then refills them from the temp file for In_no and runs Calc_Keisan.
    ''' In_mod "Copy" reads the Top_Copy_ file instead of this form's own file.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)         '個別TempFile read
        ' Flag "0" keeps the key cell of the current row while everything else is cleared.
        Clr_Text("0")
        If Len(Trim(In_no)) <= 0 Then
            Exit Sub
        End If
        Dim In_Path As String = ""
        If In_mod = "Copy" Then
            In_Path = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            In_Path = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        ' A missing or empty file returns with the inputs cleared and no recalculation.
        If Len(Dir(In_Path)) <= 0 Then
            Exit Sub
        Else
            If FileLen(In_Path) <= 0 Then
                Exit Sub
            End If
        End If


        FileOpen(201, In_Path, OpenMode.Input)
        ' In_Dat holds indexes 0 to 40. It is re-dimensioned for each line so fields from a longer
        ' earlier line cannot leak into a shorter one.
        Dim i As Short, Item_Count As Short = 40
        Dim In_Dat(Item_Count) As Object
        Dim Buf As String = ""
        Dim Item_0 As String = ""
        Dim Item_1 As String = ""
        Dim k As Short
        Dim G_Row_N As Integer = 0, S_Row_N As Integer = 0, W_Row_N As Integer = 0

        Do Until EOF(201)
            Buf = LineInput(201)
            ReDim In_Dat(Item_Count)
            Line_Analysis_IO(Buf, In_Dat, Item_Count)
            Item_0 = In_Dat(1)

            Item_1 = In_Dat(2)
            If Item_0 = "区分番号" Then
                ' The key cell is overwritten from the file only when In_mod is non-blank and not
                ' "Copy". With an empty In_mod or a copy, the current key stays.
                If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                    DataGridView1.Item(0, DataGrid1_Cell_Y).Value = In_Dat(0)
                End If
                For k = 1 To Grid1_Col_n
                    DataGridView1.Item(k, DataGrid1_Cell_Y).Value = In_Dat(k + 2)
                Next
                ' This value is column 1 of the row. The beam-placement record, which follows in
                ' the file, sets gfu again from In_Dat(4).
                gfu.Text = In_Dat(3)

            ElseIf Item_0 = "梁配置" Then
                Combo_calc.Text = In_Dat(2)
                Combo_hou.Text = In_Dat(3)
                gfu.Text = In_Dat(4)
                glv.Text = In_Dat(5)
                inam.Text = In_Dat(6)
                spn.Text = In_Dat(7)
                jnam.Text = In_Dat(8)

            ElseIf Item_0 = "節点配置" Then
                cfuLu.Text = In_Dat(2)
                cfuRu.Text = In_Dat(3)
                gfuL.Text = In_Dat(4)
                gfuR.Text = In_Dat(5)
                glvL.Text = In_Dat(6)
                glvR.Text = In_Dat(7)
                cfuLd.Text = In_Dat(8)
                cfuRd.Text = In_Dat(9)
                cyoL.Text = In_Dat(10)
                cyoR.Text = In_Dat(11)
                croL.Text = In_Dat(12)
                croR.Text = In_Dat(13)
                cwL.Text = In_Dat(14)
                uch.Text = In_Dat(15)
                cwR.Text = In_Dat(16)
                ffuL.Text = In_Dat(17)
                ffuR.Text = In_Dat(18)
                flvL.Text = In_Dat(19)
                flvR.Text = In_Dat(20)
                fyoL.Text = In_Dat(21)
                fyoR.Text = In_Dat(22)
                froL.Text = In_Dat(23)
                froR.Text = In_Dat(24)

            ElseIf Item_0 = "増打ち配置" Then
                ' Each accepted record adds a grid row and fills row G_Row_N. The slab and wall
                ' branches keep their own counters, so the three grids fill independently in file
                ' order.
                If Len(Trim(In_Dat(2))) > 0 Then
                    DataGridView_Gmas.Rows.Add()
                    For k = 0 To Grid_Gmas_Col_n
                        DataGridView_Gmas.Item(k, G_Row_N).Value = In_Dat(k + 2)
                    Next
                    G_Row_N = G_Row_N + 1
                End If
            ElseIf Item_0 = "スラブ配置" Then
                If Len(Trim(In_Dat(3))) > 0 Then
                    DataGridView_Slb.Rows.Add()
                    For k = 0 To Grid_Slb_Col_n
                        DataGridView_Slb.Item(k, S_Row_N).Value = In_Dat(k + 2)
                    Next
                    S_Row_N = S_Row_N + 1
                End If
            ElseIf Item_0 = "壁配置" Then
                If Len(Trim(In_Dat(3))) > 0 Then
                    DataGridView_Wal.Rows.Add()
                    For k = 0 To Grid_Wal_Col_n
                        DataGridView_Wal.Item(k, W_Row_N).Value = In_Dat(k + 2)
                    Next
                    W_Row_N = W_Row_N + 1
                End If
            End If
        Loop
        FileClose(201)

        ' Colors are set after Combo_calc has been loaded, because they depend on its text.
        Text_BackColor_Set()
        Call Calc_Keisan()      '計算実行

    End Sub
    ''' <summary>
    ''' Clears every input. Flag "1" also blanks the key cell of the current row. Each sub-grid is
    ''' reset to a single empty row with its cell cursor at 0,0, and the labels are reset to
    ''' LightGray.
    ''' </summary>
    Private Sub Clr_Text(ByVal Flg As String)         ' 入力エリアデータの消去
        If Flg = "1" Then
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If

        Combo_calc.Text = ""
        Combo_hou.SelectedIndex = -1
        inam.Text = ""
        jnam.Text = ""
        spn.Text = ""
        cfuLu.Text = ""
        cfuRu.Text = ""
        gfuL.Text = ""
        gfu.Text = ""
        gfuR.Text = ""
        glvL.Text = ""
        glv.Text = ""
        glvR.Text = ""
        Label_G.Text = ""
        Label_Gl.Text = ""
        Label_Gr.Text = ""
        cfuLd.Text = ""
        cfuRd.Text = ""
        cyoL.Text = ""
        uch.Text = ""
        cyoR.Text = ""
        croL.Text = ""
        croR.Text = ""
        cwL.Text = ""
        cwR.Text = ""
        ffuL.Text = ""
        ffuR.Text = ""
        flvL.Text = ""
        flvR.Text = ""
        fyoL.Text = ""
        fyoR.Text = ""
        froL.Text = ""
        froR.Text = ""

        DataGridView_Gmas.Rows.Clear()
        DataGrid_Gmas_Cell_X = 0
        DataGrid_Gmas_Cell_Y = 0
        DataGridView_Gmas.RowCount = 1


        DataGridView_Slb.Rows.Clear()
        DataGrid_Slb_Cell_X = 0
        DataGrid_Slb_Cell_Y = 0
        DataGridView_Slb.RowCount = 1

        DataGridView_Wal.Rows.Clear()
        DataGrid_Wal_Cell_X = 0
        DataGrid_Wal_Cell_Y = 0
        DataGridView_Wal.RowCount = 1


        Label_spn.BackColor = Color.LightGray
        Label_i.BackColor = Color.LightGray
        Label_j.BackColor = Color.LightGray
        Label_uch.BackColor = Color.LightGray
        Label_G.BackColor = Color.LightGray
        Label_Gl.BackColor = Color.LightGray
        Label_Gr.BackColor = Color.LightGray

        Label_Clu.BackColor = Color.LightGray
        Label_Cru.BackColor = Color.LightGray
        Label_Cld.BackColor = Color.LightGray
        Label_Crd.BackColor = Color.LightGray
        Label_Fl.BackColor = Color.LightGray
        Label_Fr.BackColor = Color.LightGray

        ' Combo_calc is empty at this point, so it does not contain "手動" and the Else colors of
        ' Text_BackColor_Set apply.
        Text_BackColor_Set()

    End Sub

    ''' <summary>
    ''' Swaps the colors of two groups of boxes depending on whether "手動" appears anywhere in
    ''' Combo_calc. inam, jnam, spn, cfuLd/Rd, cyoL/R and croL/R take the Control color in that
    ''' case, while cwL, cwR and uch take Window; otherwise the colors are reversed.
    ''' </summary>
    Private Sub Text_BackColor_Set()
        If InStr(1, Combo_calc.Text, "手動") <> 0 Then
            inam.BackColor = SystemColors.Control
            jnam.BackColor = SystemColors.Control
            spn.BackColor = SystemColors.Control
            cfuLd.BackColor = SystemColors.Control
            cyoL.BackColor = SystemColors.Control
            croL.BackColor = SystemColors.Control
            cwL.BackColor = SystemColors.Window
            cfuRd.BackColor = SystemColors.Control
            cyoR.BackColor = SystemColors.Control
            croR.BackColor = SystemColors.Control
            cwR.BackColor = SystemColors.Window
            uch.BackColor = SystemColors.Window
        Else
            inam.BackColor = Color.LightYellow
            jnam.BackColor = Color.LightYellow
            spn.BackColor = Color.LightYellow
            cfuLd.BackColor = Color.LightCyan
            cyoL.BackColor = SystemColors.Window
            croL.BackColor = SystemColors.Window
            cwL.BackColor = SystemColors.Control
            cfuRd.BackColor = Color.LightCyan
            cyoR.BackColor = SystemColors.Window
            croR.BackColor = SystemColors.Window
            cwR.BackColor = SystemColors.Control
            uch.BackColor = SystemColors.Control
        End If
    End Sub


    ''' <summary>
    ''' Splits a combined file, in the format Connection_Data produces, back into per-key temp
    ''' files. The names follow the same scheme as Rc_Kobetu_Gir_Put, so Manual_Kutai_Get can read
    ''' the results.
    ''' </summary>
    Private Sub Rc_Kobetu_Gir_Development(ByVal In_path As String)              '  開発時のテストルーチン(、DBより展開)
        If Len(Dir(In_path)) <= 0 Then
        Else
            If FileLen(In_path) <= 0 Then
            Else
                FileOpen(11, In_path, OpenMode.Input)
                Dim Pri_Dat As String
                Dim Pre_No As String, No As String
                Pre_No = ""
                Do Until EOF(11)
                    Pri_Dat = LineInput(11)
                    ' Lines without a separator are ignored.
                    If InStr(1, Pri_Dat, Ele_k) <> 0 Then
                        No = ""
                        ' The key is the text before the first separator. For example, a line that
                        ' starts with "G1", then the separator, then a tag gives "G1".
                        No = Mid(Pri_Dat, 1, InStr(1, Pri_Dat, Ele_k) - 1)
                        If Len(Trim(No)) > 0 Then
                            ' Any line containing this tag text starts a new output file and
                            ' closes the previous one, so each key's block must begin with its
                            ' 区分番号 line.
                            If InStr(1, Pri_Dat, "区分番号") <> 0 Then
                                If Pre_No.Length > 0 Then
                                    FileClose(1)
                                End If
                                Pre_No = No
                                Dim OutPath As String = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Pre_No) & ".tmp"
                                FileOpen(1, OutPath, OpenMode.Output)
                                PrintLine(1, Pri_Dat)
                            Else
                                ' Other lines are copied only when their key matches the open
                                ' file. Lines that come before the first 区分番号 line, or that belong
                                ' to another key, are dropped.
                                If No = Pre_No Then
                                    PrintLine(1, Pri_Dat)
                                End If
                            End If
                        End If
                    Else

                    End If
                Loop
                FileClose(1)
                FileClose(11)
            End If
        End If
    End Sub

End Class
