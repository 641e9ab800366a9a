' Loads and closes a form whose grid lists RC column entries kept in the data folder's input file.
' Load sets the title, locks the menus for this form, reads the condition and list counts, builds
' the design GL label, fills the grid from the file and fills the calculation combo. Closing first
' saves through Put_Data, then deletes this form's temp files, and may delete the input and tally
' files after asking. It ends by warning about rows whose 工事区分 is missing from the master.
' Data_path is set in Load and used again at close, and the menu lock taken in Load is released at
' the very end of close.
Imports System.IO
Imports System.Math

Imports Es_Pro_2017.Module_Sharing_Condition
Imports Es_Pro_2017.Module_Sharing_Addition
Imports Es_Pro_2017.Module_Sharing_Element_Add
Imports Es_Pro_2017.Module_Sharing_Calculation
Imports Es_Pro_2017.Module_Sharing_Function
Imports Es_Pro_2017.Module_Sharing_Printing
Imports Es_Pro_2017.Module_Sharing_Form_Creation
Imports Es_Pro_2017.Module_Col_Fud
Imports Es_Pro_2017.Module_Ele_Ect
Imports Es_Pro_2017.Module_Sharing_Array_setting
Imports Es_Pro_2017.Module_Sharing_Ele_Fnd

Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    Private Sub Form_Rckobetu_Col_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        Menu_Rock_On()
        Menu_Rock_File(Me.Name)
        Me.WindowState = FormWindowState.Maximized
        ' Must be set before Start_DataGridview1 reads it, since the grid and the close handler
        ' both use this path.
        Data_path = Data_Dir + "\RC個別柱_Input.dat"
        Get_Koj_Kbn_master()
        Dim xpos_s As String = ""
        Call Get_Rc_Condition()
        Call Get_Fnd_Lst_Count()
        Call Get_Gir_Lst_Count()
        Call Get_Col_Lst_Count()
        Call Get_Wpl_Lst_Count()
        Fnd_Ele_Development(Data_Dir + "\" + Fnd_Ele_Lst_path)
        Get_rc_vol_Z()

        ' Only the first layer name is checked, and loading carries on after the message.
        If Len(Trim(rc_vol_Z_nam(0))) <= 0 Then
            ans = MessageBox.Show("層名称が入力されていません。続行できません。", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The sign shown is the reverse of the level's sign: -0.3 gives "＋0.3", 0 gives "±0" and
        ' 0.5 gives "－0.5".
        Dim keta As String = "－"
        If rc_sGl_lvl < 0.0 Then keta = "＋" Else If rc_sGl_lvl = 0.0 Then keta = "±"

        sGL.Text = "＜設計GL＝" + rc_sGl_nam + keta + CStr(Abs(rc_sGl_lvl)) + "＞"

        Call Set_DataGrid_Format()
        Call Start_DataGridview1()

        ' The blank item takes index 0, so the three modes sit at indexes 1 to 3.
        Combo_calc.Items.Add("")
        Combo_calc.Items.Add("基本ｽﾊﾟﾝ直接入力")
        Combo_calc.Items.Add("内法長さ直接入力")      '20200317
        Combo_calc.Items.Add("自動")


        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

    Private Sub Form_Rckobetu_Col_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Put_Data()
        ' Dir only tests for one match of the wildcard, and Kill then deletes every file matching
        ' Taitol_*.tmp.
        Dim wfd As String = Data_Dir + "\Temp\" + Taitol + "_*.tmp"
        If Len(Dir(wfd)) > 0 Then
            Kill(wfd)
        End If

        Dim i_n As Short, j_n As Short
        ' The prompt treats a grid of one row as zero entries, and it is raised only when the
        ' input file still exists.
        If DataGridView1.RowCount = 1 And Len(Dir(Data_path)) > 0 Then
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Both No and Cancel keep every related file.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim ipos_s As String, jj_d As String
                If Len(Dir(Data_path)) > 0 Then Kill(Data_path)
                Dim Wstr As String
                ipos_s = "RC個別" '共通項目のみ
                ' Each master category, index 0 included, prefixes its file names; a blank name
                ' gives no prefix. A category "A" gives "A_RC個別_集計.tmp" and one tally file per
                ' non-blank layer name.
                For i_n = 0 To mas_Koj_kbn_n
                    Wstr = ""
                    If Len(Trim(mas_Koj_kbn_nam(i_n))) > 0 Then Wstr = Trim(mas_Koj_kbn_nam(i_n) + "_")
                    jj_d = Data_Dir & "\Temp\" + Wstr + ipos_s + "_集計.tmp"
                    If Len(Dir(jj_d)) > 0 Then Kill(jj_d)
                    For j_n = 0 To rc_vol_Z_nam_n
                        If Len(Trim(rc_vol_Z_nam(j_n))) > 0 Then
                            jj_d = Data_Dir & "\Temp\" + Wstr + ipos_s + "_集計_" & Trim(rc_vol_Z_nam(j_n)) & ".tmp"
                            If Len(Dir(jj_d)) > 0 Then Kill(jj_d)
                        End If
                    Next
                    jj_d = Data_Dir & "\Temp\" + Wstr + Taitol & "_Input.tmp"
                    If Len(Dir(jj_d)) > 0 Then Kill(jj_d)
                    jj_d = Data_Dir & "\Temp\" + Wstr + Taitol & "_Input_err.dat"
                    If Len(Dir(jj_d)) > 0 Then Kill(jj_d)
                Next
            End If
        End If

        ' Blank column 6 values are skipped. Each unknown category gets its own error box, but the
        ' form still closes.
        For i_n = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1(6, i_n).Value)) > 0 Then
                Dim w_txt As String = Trim(DataGridView1(6, i_n).Value)
                Dim kk_f As Boolean = False
                For j_n = 0 To mas_Koj_kbn_n
                    If w_txt = Trim(mas_Koj_kbn_nam(j_n)) Then
                        kk_f = True
                        Exit For
                    End If
                Next
                If kk_f = False Then
                    smsg = "区分番号＜" & Trim(DataGridView1(0, i_n).Value) & "＞【" & w_txt & "】工事区分がマスターにありません。" & vbCrLf
                    smsg += "集計漏れになります。" & vbCrLf
                    smsg += "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Only lines containing 区分番号 become rows. Parsed fields 2 onward fill grid columns 0 to
    ''' Grid1_Col_n, so Grid1_Col_n + 2 must not exceed ij_Ans_n (20). A "×" at the start of column
    ''' 2 greys the whole row; other rows are white, with columns 0, 1 and 5 tinted.
    ''' </summary>
    Private Sub Start_DataGridview1()
        Dim ij_Ans_n As Short = 20
        Dim i_n As Short
        Dim Ini_txt() As Object = New Object(ij_Ans_n) {}
        Dim SLine As String = ""
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                ' The file is read on file number 1, which is closed once the loop ends.
                FileOpen(1, Data_path, OpenMode.Input)
                i_n = 0
                Do Until EOF(1)   ' Loop until end of file.
                    SLine = LineInput(1)   ' Read line into variable.
                    If InStr(1, SLine, "区分番号") Then
                        ' ReDim without Preserve empties the array, so fields missing from this
                        ' line do not carry values over from the line before.
                        ReDim Ini_txt(ij_Ans_n) '20181205
                        Call Line_Analysis_IO(SLine, Ini_txt, ij_Ans_n)
                        If Len(Trim(Ini_txt(0))) > 0 Then
                            DataGridView1.Rows.Add()
                            Dim j_n As Short
                            For j_n = 0 To Grid1_Col_n
                                DataGridView1(j_n, i_n).Value = Ini_txt(j_n + 2)
                            Next
                            If Mid(DataGridView1(2, i_n).Value, 1, 1) = "×" Then
                                For j_n = 0 To Grid1_Col_n
                                    DataGridView1(j_n, i_n).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For j_n = 0 To Grid1_Col_n
                                    DataGridView1(j_n, i_n).Style.BackColor = Color.White
                                Next
                                DataGridView1(0, i_n).Style.BackColor = Color.LightGreen
                                DataGridView1(1, i_n).Style.BackColor = Color.LightYellow
                                DataGridView1(5, i_n).Style.BackColor = Color.LightCyan
                            End If
                            ' A row is added and i_n advances only when field 0 is non-blank.
                            ' Otherwise no row is added for the line.
                            i_n = i_n + 1
                        End If
                    End If
                Loop
                FileClose(1)      ' Close file.
            End If
        End If
        ' Runs even when the file is missing or empty.
        Call Rc_Kobetu_Col_Development(Data_path)
    End Sub

    ''' <summary>
    ''' Called from FormClosed before the temp files are deleted, in the fixed order calculation,
    ''' put, then connection.
    ''' </summary>
    Private Sub Put_Data()
        Call Calc_Keisan()
        Call Rc_Kobetu_Col_Put()
        Connection_Data()
    End Sub
End Class
