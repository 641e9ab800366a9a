' Loads the RC個別基礎 input file into the grid when the form opens, and writes it back when the form
' closes. Each row's details live in their own temp file under Data_Dir\Temp, named from Taitol
' and Set_Ident_Code of the row's key. On close, the current row is written to its temp file. All
' row temp files are then joined in grid order into a work file that replaces Data_path. Closing
' then deletes the temp files, offers to delete related files when the grid holds one row, and
' warns about rows whose column 6 value is missing from the 工事区分 master.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

#Region "Data declaration"
#End Region

    Private Sub Form_Rckobetu_Fnd_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Visible = True
        ' The caption joins Taitol, the data folder and Data_Nam with full-width separators.
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Menu_Rock_On()
        Menu_Rock_File(Me.Name)

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Every read and the final save go through this path, so it must be set before
        ' Start_DataGridview1 and before the form closes.
        Data_path = Data_Dir & "\" & "RC個別基礎" & "_Input.dat"
        Get_Koj_Kbn_master()
        Dim Jyu1 As String = ""
        Get_Fnd_Lst_Count()
        Get_Gir_Lst_Count()
        Get_Col_Lst_Count()

        Dim Path As String
        Path = Data_Dir & "\" & Fnd_Ele_Lst_path
        Fnd_Ele_Development(Path)
        Path = Data_Dir & "\" & Col_Ele_Lst_path
        Col_Ele_Development(Path)
        Path = Data_Dir & "\" & Gir_Ele_Lst_path
        Gir_Ele_Development(Path)

        Get_rc_vol_Z()

        Set_DataGrid_Format()
        Start_DataGridview1()
        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub
    Private Sub Start_DataGridview1()
        Dim i, co_n As Short
        co_n = 20
        Dim stArray(co_n) As Object
        Dim map As String = ""
        ' Dir returns an empty string for a missing file, so a missing or zero-length file leaves
        ' the grid empty, and Rc_Kobetu_Fnd_Development still runs.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                i = 0
                Do Until EOF(1)
                    Dim Buf As String
                    Buf = LineInput(1)
                    ' Only 区分番号 records fill the grid; the 基礎配置, 柱配置 and 梁配置 lines written by
                    ' Rc_Kobetu_Fnd_Put are skipped here.
                    If InStr(1, Buf, "区分番号") Then
                        ReDim stArray(co_n)
                        Call Line_Analysis_IO(Buf, stArray, co_n)
                        ' A row is added and i advanced only for a record with a key.
                        If Len(Trim(stArray(0))) > 0 Then
                            DataGridView1.Rows.Add()
                            Dim j As Short
                            For j = 0 To Grid1_Col_n
                                ' Fields 0 and 1 of a record are the key and the 区分番号 tag, so grid
                                ' column j takes field j+2, matching the layout Rc_Kobetu_Fnd_Put
                                ' writes.
                                DataGridView1.Item(j, i).Value = stArray(j + 2)
                            Next

                            ' A row whose column 2 starts with "×" is greyed across every column;
                            ' other rows are white, with columns 0, 1 and 5 highlighted.
                            If Mid(DataGridView1.Item(2, i).Value, 1, 1) = "×" Then
                                For j = 0 To Grid1_Col_n
                                    DataGridView1.Item(j, i).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For j = 0 To Grid1_Col_n
                                    DataGridView1.Item(j, i).Style.BackColor = Color.White
                                Next
                                DataGridView1.Item(0, i).Style.BackColor = Color.LightGreen
                                DataGridView1.Item(1, i).Style.BackColor = Color.LightYellow
                                DataGridView1.Item(5, i).Style.BackColor = Color.LightCyan
                            End If

                            i = i + 1
                        End If

                    End If
                Loop
                FileClose(1)
            End If
        End If
        Call Rc_Kobetu_Fnd_Development(Data_path)
    End Sub

    Private Sub Put_Data()

        'Save File Making
        Rc_Kobetu_Fnd_Put()
        'Connection
        Connection_Data()
    End Sub
    Private Sub Rc_Kobetu_Fnd_Put()
        Dim smap As String
        ' A current row with a blank key writes nothing, so no temp file is created or refreshed
        ' for it.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            smap = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Else
            Exit Sub
        End If

        Dim Ele_Code As String = ""
        Dim Fnd_Path As String
        ' The temp name is derived from the key, so two rows whose keys give the same identifier
        ' code would share one file.
        Fnd_Path = Data_Dir & "\" & "Temp" & "\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp"

        ' Output mode truncates any earlier temp file for this key.
        FileOpen(11, Fnd_Path, OpenMode.Output)

        ' Every line starts with key, separator, then a tag, so one row's four lines can be
        ' recognised by their key in the joined data file.
        Ele_Code = smap & "区分番号"
        Dim i As Short
        For i = 0 To Grid1_Col_n
            Ele_Code = Ele_Code & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, Ele_Code)
        Ele_Code = smap & "基礎配置"
        Ele_Code = Ele_Code & Ele_k & ffu.Text & Ele_k & flv.Text
        PrintLine(11, Ele_Code)

        Ele_Code = smap & "柱配置"
        Ele_Code = Ele_Code & Ele_k & cfu.Text & Ele_k & cdx.Text & Ele_k & cdy.Text
        PrintLine(11, Ele_Code)

        Ele_Code = smap & "梁配置"
        ' The beam line holds four groups of four fields in the order L, R, U, D, each group being
        ' fu, lv, b and d: sixteen values after the tag.
        Ele_Code = Ele_Code & Ele_k & gfu_L.Text & Ele_k & glv_L.Text & Ele_k & gb_L.Text & Ele_k & gd_L.Text
        Ele_Code = Ele_Code & Ele_k & gfu_R.Text & Ele_k & glv_R.Text & Ele_k & gb_R.Text & Ele_k & gd_R.Text
        Ele_Code = Ele_Code & Ele_k & gfu_U.Text & Ele_k & glv_U.Text & Ele_k & gb_U.Text & Ele_k & gd_U.Text
        Ele_Code = Ele_Code & Ele_k & gfu_D.Text & Ele_k & glv_D.Text & Ele_k & gb_D.Text & Ele_k & gd_D.Text
        PrintLine(11, Ele_Code)

        FileClose(11)
    End Sub
    Private Sub Connection_Data()
        Dim Ele_Code As String
        Dim Fnd_Path As String
        Dim buf As String = ""
        Dim Work_path As String = Data_Dir & "\" & "Temp" & "\" & Taitol & "_Work.tmp"
        ' File 11 is reused here, so Rc_Kobetu_Fnd_Put must have closed it first; file 1 is opened
        ' alongside it for each row's temp file.
        FileOpen(11, Work_path, OpenMode.Output)

        Dim i, j As Integer
        ' Output follows grid row order; rows with a blank key or no temp file add nothing, and
        ' blank lines are dropped.
        For i = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(0, i).Value)) > 0 Then
                Fnd_Path = Data_Dir & "\" & "Temp" & "\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, i).Value)) & ".tmp"
                If Len(Dir(Fnd_Path)) > 0 Then
                    If FileLen(Fnd_Path) > 0 Then
                        FileOpen(1, Fnd_Path, OpenMode.Input)
                        Do Until EOF(1)
                            buf = LineInput(1)
                            If Len(Trim(buf)) > 0 Then
                                PrintLine(11, buf)
                            End If
                            j = j + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next
        FileClose(11)

        ' The data file is replaced only when the work file has content; an empty merge leaves the
        ' old Data_path untouched.
        If Len(Dir(Work_path)) > 0 Then
            If (FileLen(Work_path)) > 0 Then
                If Len(Dir(Data_path)) > 0 Then
                    Kill(Data_path)
                End If
                Rename(Work_path, Data_path)
            End If
        End If
    End Sub


    Private Sub Form_Rckobetu_Fnd_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saving must come before the Taitol_*.tmp files are deleted below, because
        ' Connection_Data reads them.
        Put_Data()
        '該当フォルダー内にＴｅｍｐがあれば削除
        Dim Path As String
        Path = Data_Dir & "\" & "Temp" & "\" & "Fnd_Ele_" & "*.tmp"
        If Len(Dir(Path)) > 0 Then Kill(Path)
        Path = Data_Dir & "\" & "Temp" & "\" & "Col_Ele_" & "*.tmp"
        If Len(Dir(Path)) > 0 Then Kill(Path)
        Path = Data_Dir & "\" & "Temp" & "\" & "Gir_Ele_" & "*.tmp"
        If Len(Dir(Path)) > 0 Then Kill(Path)
        Path = Data_Dir & "\" & "Temp" & "\" & Taitol & "_" & "*.tmp"
        If Len(Dir(Path)) > 0 Then Kill(Path)

        Dim filstr, buf, map As String
        Dim i, j, n As Integer
        ' A grid of one row with an existing data file counts as having no classification rows,
        ' and the user is asked whether to erase the input data and results.
        If DataGridView1.RowCount = 1 And Len(Dir(Data_path)) > 0 Then
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Both No and Cancel only show a notice that nothing is deleted; the form still
            ' closes.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                If Len(Dir(Data_path)) > 0 Then Kill(Data_path)
                buf = "RC個別"
                For j = 0 To mas_Koj_kbn_n
                    map = ""
                    ' For a master name "A", map is "A_", so files such as Temp\A_RC個別_集計.tmp are
                    ' removed; a blank name gives no prefix.
                    If Len(Trim(mas_Koj_kbn_nam(j))) > 0 Then map = Trim(mas_Koj_kbn_nam(j) & "_")
                    filstr = Data_Dir & "\" & "Temp" & "\" & map & buf & "_集計.tmp"
                    If Len(Dir(filstr)) > 0 Then Kill(filstr)
                    ' Each non-blank rc_vol_Z name adds one more aggregate file per category, for
                    ' example Temp\A_RC個別_集計_X.tmp for name "X".
                    For n = 0 To rc_vol_Z_nam_n
                        If Len(Trim(rc_vol_Z_nam(n))) > 0 Then
                            filstr = Data_Dir & "\" & "Temp" & "\" & map & buf & "_集計" & "_" & Trim(rc_vol_Z_nam(n)) & ".tmp"
                            If Len(Dir(filstr)) > 0 Then Kill(filstr)
                        End If
                    Next
                    filstr = Data_Dir & "\" & "Temp" & "\" & map & Taitol & "_" & "Input.tmp"
                    If Len(Dir(filstr)) > 0 Then Kill(filstr)
                    filstr = Data_Dir & "\" & "Temp" & "\" & map & Taitol & "_" & "Input_err.dat"
                    If Len(Dir(filstr)) > 0 Then Kill(filstr)
                Next
            End If
        End If

        ' Each row with a value in column 6 is matched exactly against the trimmed master names; a
        ' row that matches none gets its own error box, so several bad rows give several messages.
        For i = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1(6, i).Value)) > 0 Then
                buf = Trim(DataGridView1(6, i).Value)
                Dim ki As Boolean = False
                For j = 0 To mas_Koj_kbn_n
                    If buf = Trim(mas_Koj_kbn_nam(j)) Then
                        ki = True
                        Exit For
                    End If
                Next
                If ki = False Then
                    smsg = "区分番号＜" & Trim(DataGridView1(0, i).Value) & "＞" & "【" & buf & "】工事区分がマスターにありません。"
                    smsg = smsg & vbCrLf & "集計漏れになります。"
                    smsg = smsg & vbCrLf & "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

        ' The menu lock taken on load is released only after all saving, deletion and checks have
        ' finished.
        Menu_Rock_Off()
    End Sub

End Class
