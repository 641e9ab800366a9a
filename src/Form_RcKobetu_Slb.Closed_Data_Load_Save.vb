' Saves, reloads and cleans up the RC individual slab data behind this form, all of it kept as
' text records in Data_path and in per-row temp files under Data_Dir\Temp. Closing the form first
' saves: the current grid row's slab inputs go to that row's temp file, and the temp files of all
' rows are then merged into Data_path. Only after that are the temp files deleted, and the summary
' files may also be removed. Start_DataGridview1 reads Data_path back into the grid. The merge
' reopens file number 11 after the writer has closed it, so the save steps must run in order.
Imports VB = Microsoft.VisualBasic
Imports System
Imports Es_Pro_2017.Module_Sharing_Function
Imports Es_Pro_2017.Module_Sharing_Element_Add
Imports Es_Pro_2017.Module_Sharing_Addition


Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

#Region "Form_RcKobetu_Slb_FormClosed"
    Private Sub Form_Rckobetu_Slb_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Str_Ad As String
        Dim i As Integer
        Dim K_Bubun As String
        Dim mSetumei As String
        Dim m_rc_Vol_n As Integer
        Dim m_kojiKubun As Integer
        Dim m_kojiKubun_n As Integer

        ' Saving has to come before the deletes below, because the pattern Taitol_*.tmp also
        ' matches the per-row files that Connection_Data merges.
        Call Put_Data()

        ' Once these deletes run, Data_path is the only copy of the entered data that is left.
        Str_Ad = Data_Dir & "\Temp\Slb_Ele_*.tmp"
        If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
        Str_Ad = Data_Dir & "\Temp\Cig_Ele_*.tmp"
        If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
        Str_Ad = Data_Dir & "\Temp\Gir_Ele_*.tmp"
        If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
        Str_Ad = Data_Dir & "\Temp\" & Taitol & "_*.tmp"
        If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)

        ' The clean-up question is asked only when the grid holds a single row and a saved data
        ' file exists.
        If (DataGridView1.RowCount = 1) And (VB.Len(Dir(Data_path, FileAttribute.Normal)) > 0) Then
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Both No and Cancel keep every file; only Yes deletes anything.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                '計算結果を消去します。
                If VB.Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then Kill(Data_path)
                K_Bubun = "RC個別"
                m_kojiKubun_n = mas_Koj_kbn_n
                ' The bound is inclusive, so mas_Koj_kbn_nam must have mas_Koj_kbn_n + 1 entries.
                ' A blank name gives files with no prefix, e.g. "RC個別_集計.tmp" instead of
                ' "A_RC個別_集計.tmp".
                For m_kojiKubun = 0 To m_kojiKubun_n
                    mSetumei = ""
                    ' Trim runs after the underscore is added, so a master name of "B" gives the
                    ' prefix "B_".
                    If VB.Len(Trim(mas_Koj_kbn_nam(m_kojiKubun))) > 0 Then mSetumei = Trim(mas_Koj_kbn_nam(m_kojiKubun) & "_")
                    Str_Ad = Data_Dir & "\Temp\" & mSetumei & K_Bubun & "_集計.tmp"
                    If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
                    m_rc_Vol_n = rc_vol_Z_nam_n
                    For i = 0 To m_rc_Vol_n
                        ' Blank volume names are skipped, which avoids deleting a file named
                        ' "..._集計_.tmp".
                        If VB.Len(Trim(rc_vol_Z_nam(i))) > 0 Then
                            Str_Ad = Data_Dir & "\Temp\" & mSetumei & K_Bubun & "_集計_" & Trim(rc_vol_Z_nam(i)) & ".tmp"
                            If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
                        End If
                    Next
                    Str_Ad = Data_Dir & "\Temp\" & mSetumei & Taitol & "_Input.tmp"
                    If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
                    Str_Ad = Data_Dir & "\Temp\" & mSetumei & Taitol & "_Input_err.dat"
                    If VB.Len(Dir(Str_Ad, FileAttribute.Normal)) > 0 Then Kill(Str_Ad)
                Next
            End If
        End If

        ' For each row, column 6 is checked against the trimmed master names, and every row with
        ' no match gets its own error box. This only warns the user; closing goes ahead anyway.
        For i = 0 To DataGridView1.RowCount - 1
            If VB.Len(Trim(CStr(DataGridView1.Item(6, i).Value))) > 0 Then
                Dim K_kubun As String = Trim(CStr(DataGridView1.Item(6, i).Value))
                Dim syouhin As Boolean = False
                For m_kojiKubun = 0 To mas_Koj_kbn_n
                    If K_kubun = Trim(mas_Koj_kbn_nam(m_kojiKubun)) Then
                        syouhin = True
                        Exit For
                    End If
                Next
                If syouhin = False Then
                    smsg = "区分番号＜" & Trim(CStr(DataGridView1.Item(0, i).Value)) & "＞" & _
                           "【" & K_kubun & "】工事区分がマスターにありません。" & vbCrLf & _
                           "集計漏れになります。" & vbCrLf & _
                           "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

        Menu_Rock_Off()
    End Sub
#End Region

#Region "起動時にデータグリッドへ"
    ''' <summary>
    ''' Fills the grid from Data_path and then passes the same path to Rc_Kobetu_Slb_Development.
    ''' When the file is missing or empty, the grid gets no rows, but that call still runs.
    ''' </summary>
    Private Sub Start_DataGridview1()
        Dim N_line As Short

        Dim mCol_n As Short = 20
        ' The array has 21 slots (0 to 20), so Grid1_Col_n + 2 may not be more than 20.
        Dim S_cel(mCol_n) As Object

        Dim file_line, N_Rec As String
        Dim c, i As Short

        '計算結果ﾌｧｲﾙの有無
        file_line = ""
        If VB.Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                N_line = 0
                Do Until EOF(1)
                    '計算書きＩｎｐｕｔを読込
                    N_Rec = LineInput(1)
                    '区分番号のレコードだけを表示する
                    If InStr(1, N_Rec, "区分番号") Then
                        ' A row is added and N_line advanced only for a record with a key.
                        ReDim S_cel(mCol_n)
                        Line_Analysis_IO(N_Rec, S_cel, mCol_n) '行解析
                        If VB.Len(Trim(CStr(S_cel(0)))) > 0 Then
                            DataGridView1.Rows.Add()
                            '表示
                            For c = 0 To Grid1_Col_n
                                ' Grid column c takes field c + 2. This matches the layout
                                ' Rc_Kobetu_Slb_Put writes: the key, the label "区分番号", then one
                                ' field per grid column.
                                DataGridView1.Item(c, N_line).Value = S_cel(c + 2)
                            Next
                            ' A row whose column 2 starts with "×" is shaded grey across every
                            ' column. Any other row is white, with columns 0, 1 and 5 highlighted.
                            If Mid(CStr(DataGridView1.Item(2, N_line).Value), 1, 1) = "×" Then
                                For i = 0 To Grid1_Col_n
                                    DataGridView1.Item(i, N_line).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For i = 0 To Grid1_Col_n
                                    DataGridView1.Item(i, N_line).Style.BackColor = Color.White
                                Next
                                DataGridView1.Item(0, N_line).Style.BackColor = Color.LightGreen
                                DataGridView1.Item(1, N_line).Style.BackColor = Color.LightYellow
                                DataGridView1.Item(5, N_line).Style.BackColor = Color.LightCyan
                            End If
                            N_line = N_line + 1  '行数
                        End If
                    End If
                Loop
                FileClose(1)
            End If
        End If

        Call Rc_Kobetu_Slb_Development(Data_path)
    End Sub
#End Region

#Region "データ書込"
    ''' <summary>
    ''' Calc_Keisan runs first so that computed values are what gets written. Only the current row
    ''' is written, but the merge then collects every row's file.
    ''' </summary>
    Private Sub Put_Data()
        Call Calc_Keisan()  '計算記号があれば演算します
        Call Rc_Kobetu_Slb_Put()
        Call Connection_Data()  '識別記号で仕分けられてるデータを纏める
    End Sub
#End Region

#Region "Ｒc個別ｽﾗﾌﾞ_Put書き込み"
    ''' <summary>
    ''' Writes seven records for the current grid row to its own temp file, replacing the file's
    ''' earlier contents. Each record starts with the row key, Ele_k and a label, followed by fields
    ''' joined with Ele_k.
    ''' </summary>
    Private Sub Rc_Kobetu_Slb_Put()
        Dim ident_kbn, Out_line As String
        Dim Out_Tmp As String
        Dim i As Short
        Dim z_moziretu As Double

        ' When the current row has a blank key, nothing is written, and that row's old temp file,
        ' if it has one, is left as it was.
        If VB.Len(Trim(CStr(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value))) <= 0 Then Exit Sub
        ident_kbn = Trim(CStr(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & Ele_k

        Out_line = ""
        Out_Tmp = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(CStr(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value))) & ".tmp"
        FileOpen(11, Out_Tmp, OpenMode.Output)

        '区分番号
        Out_line = ident_kbn & "区分番号"
        For i = 0 To Grid1_Col_n
            Out_line = Out_line & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, Out_line)

        'ｽﾗﾌﾞ条件
        Out_line = ident_kbn & "ｽﾗﾌﾞ配置"
        Out_line = Out_line & Ele_k & Me.Combo_calc.Text & Ele_k & Me.slv.Text & Ele_k & Me.cig.Text
        Out_line = Out_line & Ele_k & Me.xnm1.Text & Ele_k & Me.xnm2.Text & Ele_k & Me.ynm1.Text & Ele_k & Me.ynm2.Text
        Out_line = Out_line & Ele_k & Me.spnx.Text & Ele_k & Me.spny.Text & Ele_k & Me.uchx.Text & Ele_k & Me.uchy.Text
        PrintLine(11, Out_line)

        ' z_moziretu is given a level taken from grid column 3.
        Call Get_Zettai_Lvl(Trim(CStr(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)), z_moziretu)  '高さを切り出す

        'ｽﾗﾌﾞ天端高さ絶対値
        Out_line = ident_kbn & "ｽﾗﾌﾞ絶対座標値"
        ' The three separators leave two empty fields before the value. Because + binds tighter
        ' than &, the sum is worked out first: a level of 3000 with slv "-150" writes 2850.
        Out_line = Out_line & Ele_k & Ele_k & Ele_k & z_moziretu + Val(slv.Text)
        PrintLine(11, Out_line)

        '梁配置
        Out_line = ident_kbn & "梁配置"
        Out_line = Out_line & Ele_k & gfu_L.Text & Ele_k & gbb_L.Text & Ele_k & gyo_L.Text & Ele_k & tei_Lu.Text & Ele_k & tei_Ld.Text
        Out_line = Out_line & Ele_k & gfu_R.Text & Ele_k & gbb_R.Text & Ele_k & gyo_R.Text & Ele_k & tei_Ru.Text & Ele_k & tei_Rd.Text
        Out_line = Out_line & Ele_k & gfu_U.Text & Ele_k & gbb_U.Text & Ele_k & gyo_U.Text & Ele_k & tei_Uu.Text & Ele_k & tei_Ud.Text
        Out_line = Out_line & Ele_k & gfu_D.Text & Ele_k & gbb_D.Text & Ele_k & gyo_D.Text & Ele_k & tei_Du.Text & Ele_k & tei_Dd.Text
        PrintLine(11, Out_line)

        Out_line = ident_kbn & "補強筋"
        Out_line = Out_line & Ele_k & hxn1.Text & Ele_k & hxk1.Text & Ele_k & hxti1.Text & Ele_k & hxtj1.Text
        Out_line = Out_line & Ele_k & hxn2.Text & Ele_k & hxk2.Text & Ele_k & hxti2.Text & Ele_k & hxtj2.Text
        Out_line = Out_line & Ele_k & hyn1.Text & Ele_k & hyk1.Text & Ele_k & hyti1.Text & Ele_k & hytj1.Text
        Out_line = Out_line & Ele_k & hyn2.Text & Ele_k & hyk2.Text & Ele_k & hyti2.Text & Ele_k & hytj2.Text
        PrintLine(11, Out_line)

        Out_line = ident_kbn & "小口型枠"
        Out_line = Out_line & Ele_k & Combo_wakL.Text & Ele_k & Combo_wakR.Text & Ele_k & Combo_wakU.Text & Ele_k & Combo_wakD.Text
        PrintLine(11, Out_line)

        Out_line = ident_kbn & "受筋"
        Out_line = Out_line & Ele_k & Combo_ukeX.Text & Ele_k & Combo_ukeY.Text
        PrintLine(11, Out_line)

        FileClose(11)

    End Sub
#End Region

#Region "データ連結"
    ''' <summary>
    ''' Joins the temp files of all keyed rows, in grid order, into a work file, dropping blank
    ''' lines. The work file then takes the place of Data_path.
    ''' </summary>
    Private Sub Connection_Data()
        Dim i As Integer
        Dim get_Line, get_Tmp, Work_Tmp As String
        Dim n_Line As Integer

        get_Line = ""
        Work_Tmp = Data_Dir & "\Temp\" & Taitol & "_Work.tmp"
        FileOpen(11, Work_Tmp, OpenMode.Output)

        For i = 0 To DataGridView1.RowCount - 1
            '識別記号用の計算書きＩｎｐｕｔを読込
            If VB.Len(Trim(CStr(DataGridView1.Item(0, i).Value))) > 0 Then

                ' The file name is built with the same Set_Ident_Code key that Rc_Kobetu_Slb_Put
                ' uses, so each row finds the file it wrote.
                get_Tmp = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(CStr(DataGridView1.Item(0, i).Value))) & ".tmp"
                If VB.Len(Dir(get_Tmp, FileAttribute.Normal)) > 0 Then
                    If FileLen(get_Tmp) > 0 Then
                        FileOpen(1, get_Tmp, OpenMode.Input)
                        Do Until EOF(1)
                            '計算書きＩｎｐｕｔを読込
                            get_Line = LineInput(1)

                            If VB.Len(Trim(get_Line)) > 0 Then PrintLine(11, get_Line)
                            n_Line = n_Line + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next
        FileClose(11)

        ' Data_path is replaced only when the work file has content. With no row data at all, the
        ' old Data_path stays, and the empty work file is later removed by the Taitol_*.tmp
        ' delete.
        If VB.Len(Dir(Work_Tmp, FileAttribute.Normal)) > 0 Then
            If FileLen(Work_Tmp) > 0 Then
                ' The old file is deleted first because Rename cannot overwrite an existing
                ' target.
                If VB.Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then Kill(Data_path)
                Rename(Work_Tmp, Data_path)
            End If
        End If
    End Sub
#End Region

End Class
