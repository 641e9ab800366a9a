' Runs the RC girder entry form from opening to closing. On load it sets the window title, locks
' the menus, reads the master and count data, shows the design GL level, fills DataGridView1 from
' the input .dat file and sets up the combo boxes. On close it saves through Put_Data and deletes
' this form's temp files. If the grid has a single row and the data file exists, it asks before
' deleting the related input, summary and error files. It then warns about each row whose column 6
' names a category missing from the master. Menu_Rock_On here is paired with Menu_Rock_Off at the
' end of closing.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.MemoryStream

Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    Private Sub Form_Rckobetu_Gir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = ImeMode.Off

        Call Menu_Rock_On()
        Call Menu_Rock_File(Name)

        Me.WindowState = FormWindowState.Maximized
        ' Data_path must be set before Start_DataGridview1 reads it; the closing handler also
        ' tests and may delete this same path.
        Data_path = Data_Dir + "\RC個別梁_Input.dat"
        Call Get_Koj_Kbn_master()
        Dim ink As String = ""

        Call Get_Fnd_Lst_Count()   '　基礎
        Call Get_Gir_Lst_Count()   '　梁　　
        Call Get_Gmas_Lst_Count()   '　小梁
        Call Get_Col_Lst_Count()    '　柱   
        Call Get_Slb_Lst_Count()    '　スラブ    
        Call Get_Wpl_Lst_Count()    '　壁
        Call Get_rc_vol_Z()
        Call Get_rc_vol_XY()

        ' This is only a notice; loading carries on even when the first layer name is blank.
        If Len(Trim(rc_vol_Z_nam(0))) <= 0 Then
            ans = MessageBox.Show("層名称が入力されていません。続行できません。", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Dim inSgw As String = "－"
        ' Positive levels show "－" before the number, negative ones "＋" and zero "±". The number
        ' itself is shown without its own sign.
        If rc_sGl_lvl < 0 Then
            inSgw = "＋"
        ElseIf rc_sGl_lvl = 0 Then
            inSgw = "±"
        End If
        ' Example: name "GL" with level -500 gives "＜設計GL＝GL＋500＞".
        sGL.Text = "＜設計GL＝" + rc_sGl_nam + inSgw + CStr(Math.Abs(rc_sGl_lvl)) + "＞"

        Call Set_DataGrid_Format()
        Call Start_DataGridview1()

        Combo_calc.Items.Add("")
        Combo_calc.Items.Add("基本ｽﾊﾟﾝ直接入力")
        Combo_calc.Items.Add("内法長さ直接入力")
        Combo_calc.Items.Add("自動")

        Combo_hou.Items.Add("X")
        Combo_hou.Items.Add("Y")

        ' The nested Math.Max picks the largest of the four counts; for example 10, 14, 8 and 12
        ' give 14.
        DataGrid_Col_max_n = Math.Max(Math.Max(Grid1_Col_n, Grid_Gmas_Col_n),
                                      Math.Max(Grid_Slb_Col_n, Grid_Wal_Col_n))

        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

    Private Sub Form_Rckobetu_Gir_FormClosed(sender As Object, e As FormClosedEventArgs) _
                                              Handles Me.FormClosed
        ' Saving runs before the wildcard delete below, which removes every file matching
        ' Taitol_*.tmp in the Temp folder.
        Call Put_Data()
        Dim SerFilnam = ""

        SerFilnam = Data_Dir + "\Temp\" + Taitol + "_*.tmp"
        ' Dir returns the first matching name or an empty string, and Kill with the same pattern
        ' deletes all matches.
        If Len(Dir(SerFilnam, FileAttribute.Normal)) > 0 Then
            Kill(SerFilnam)
        End If

        Dim mgn_jj As Boolean
        Dim jj As Integer
        Dim nam, mgn_nam, fnam As String
        Dim ii As Integer

        ' VB's And evaluates both sides, so Dir is always called even when the row count is not 1.
        If DataGridView1.RowCount = 1 And Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then

            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Both No and Cancel keep the files; only Yes deletes them.
            If ans <> vbYes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then Kill(Data_path)   'データパス
                nam = "RC個別"
                ' The loop runs from 0 to mas_Koj_kbn_n inclusive. A blank category gives no
                ' prefix, so the unprefixed files are also removed. For example, category "A"
                ' targets "Temp\A_RC個別_集計.tmp".
                For ii = 0 To mas_Koj_kbn_n
                    mgn_nam = ""
                    If Len(Trim(mas_Koj_kbn_nam(ii))) > 0 Then mgn_nam = Trim(mas_Koj_kbn_nam(ii)) + "_"
                    fnam = Data_Dir + "\Temp\" + mgn_nam + nam + "_集計.tmp"
                    If Len(Dir(fnam, FileAttribute.Normal)) > 0 Then Kill(fnam)
                    ' Each non-blank layer name has its own summary file, "…_集計_<layer>.tmp",
                    ' deleted per category prefix.
                    For jj = 0 To rc_vol_Z_nam_n
                        If Len(Trim(rc_vol_Z_nam(jj))) > 0 Then
                            fnam = Data_Dir + "\Temp\" + mgn_nam + nam + "_集計_" + Trim(rc_vol_Z_nam(jj)) + ".tmp"
                            If Len(Dir(fnam, FileAttribute.Normal)) > 0 Then Kill(fnam)     'データパス
                        End If
                    Next
                    fnam = Data_Dir + "\Temp\" + mgn_nam + Taitol + "_Input.tmp"
                    If Len(Dir(fnam, FileAttribute.Normal)) > 0 Then Kill(fnam)     'データパス
                    fnam = Data_Dir + "\Temp\" + mgn_nam + Taitol + "_Input_err.dat"
                    If Len(Dir(fnam, FileAttribute.Normal)) > 0 Then Kill(fnam)     'データパス
                Next
            End If
        End If

        ' This check runs after the data has been saved, so a missing category only raises a
        ' warning; column 6 holds the category and column 0 the number shown in the message.
        For ii = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(6, ii).Value)) > 0 Then
                nam = Trim(DataGridView1.Item(6, ii).Value)
                mgn_jj = False
                For jj = 0 To mas_Koj_kbn_n
                    ' The match is exact after trimming both sides; the first hit ends the search.
                    If nam = Trim(mas_Koj_kbn_nam(jj)) Then
                        mgn_jj = True
                        Exit For
                    End If
                Next

                If Not mgn_jj Then
                    smsg = "区分番号＜" + Trim(DataGridView1.Item(0, ii).Value) + "＞" _
                            + "【" + nam + "】" + "工事区分がマスターにありません。" + vbCrLf _
                            + "集計漏れになります。" + vbCrLf _
                            + "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next ii

        Call Menu_Rock_Off()
    End Sub

    Private Sub Start_DataGridview1()
        Dim jj, kx As Short
        ' A VB array bound is the upper index, so aColumns holds 41 slots, 0 to 40.
        Dim aColumns_n As Short = 40
        Dim aColumns(aColumns_n) As Object

        Dim inLine As String = ""

        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then

            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)

                kx = 0

                ' Only lines containing "区分番号" with a non-blank first field become rows. kx counts
                ' the added rows, so it is the index of the row just added.
                Do While Not EOF(1)
                    inLine = LineInput(1)

                    If InStr(1, inLine, "区分番号") <> 0 Then

                        ReDim aColumns(aColumns_n)

                        Call Line_Analysis_IO(inLine, aColumns, aColumns_n)
                        If Len(Trim(aColumns(0))) > 0 Then   '区分番号
                            DataGridView1.Rows.Add()
                            For jj = 0 To Grid1_Col_n
                                ' File fields are shifted by two: aColumns(2) goes to grid column
                                ' 0, and aColumns(Grid1_Col_n + 2) goes to the last column.
                                DataGridView1.Item(jj, kx).Value = aColumns(jj + 2)
                            Next

                            ' A row whose column 2 starts with "×" is greyed across every column.
                            ' Other rows are white, with columns 0, 1 and 5 tinted.
                            If Mid(DataGridView1.Item(2, kx).Value, 1, 1) = "×" Then
                                For jj = 0 To Grid1_Col_n
                                    DataGridView1.Item(jj, kx).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For jj = 0 To Grid1_Col_n
                                    DataGridView1.Item(jj, kx).Style.BackColor = Color.White
                                Next

                                DataGridView1.Item(0, kx).Style.BackColor = Color.LightGreen     '区分番号
                                DataGridView1.Item(1, kx).Style.BackColor = Color.LightYellow    '梁符号
                                DataGridView1.Item(5, kx).Style.BackColor = Color.LightCyan      '断面符号
                            End If
                            kx = kx + 1
                        End If
                    End If
                Loop

                FileClose(1)
            End If
        End If
        ' This runs whether or not the file existed or held data.
        Call Rc_Kobetu_Gir_Development(Data_path)
    End Sub

    Private Sub Put_Data()
        ' The order is calculation first, then output to the summary file, then Connection_Data.
        Call Calc_Keisan()
        Call Rc_Kobetu_Gir_Put()         '統括ファイルへの出力
        Call Connection_Data()
    End Sub

End Class
