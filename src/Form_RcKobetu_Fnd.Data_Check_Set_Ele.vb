' Supports a form's grid-and-fields editor: it checks that the selected grid row is a real data
' row with its required cells filled, copies member dimensions into text boxes by looking a code
' up in parallel arrays, and recolours a fixed set of labels when a field gains focus. Every
' failure is reported through a message box held in the shared smsg and ans fields. Nothing is
' returned, so the checks give callers no status.
Option Strict Off
Option Explicit On

Partial Public Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

    Private Sub Data_Check()
        'ｶﾚﾝﾄｾﾙ行check
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The last grid row is rejected as well. With RowCount 5, rows 0 to 3 pass and row 4 is
        ' refused.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '------------------------------------------------------------
        '区分No.
        '------------------------------------------------------------
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '------------------------------------------------------------
        '部材符号
        '------------------------------------------------------------
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '------------------------------------------------------------
        '層名1
        '------------------------------------------------------------
        If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '------------------------------------------------------------
        '層名2
        '------------------------------------------------------------
        If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '------------------------------------------------------------
        '倍数
        '------------------------------------------------------------
        If Len(Trim(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Uses the code in column 1 of the current row, so the current row should be valid, as
    ''' Data_Check requires, before this is called.
    ''' </summary>
    Private Sub Set_Fnd_Ele()
        Dim ix, iy As Integer
        Dim wb_l, wd_l As Double

        ffu.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
        Fnd_Ele_Get(ffu.Text)
        ' Fnd_fdf fills flv only when it is blank after the lookup, so a value the user already
        ' typed is kept.
        If Len(Trim(flv.Text)) <= 0 Then flv.Text = Fnd_fdf

    End Sub

    Private Sub Set_Col_Ele(ByVal In_fu As String)

        Dim ix, iy As Short

        ' Blank input returns silently, without the not-found message.
        If 0 >= Len(Trim(In_fu)) Then Exit Sub

        ' The loop runs from 0 to Col_n inclusive, and the first matching entry wins. Only the
        ' input is trimmed, so an array entry holding extra spaces never matches.
        For ix = 0 To Col_n
            If Trim(In_fu) = Col_fu(ix) Then
                ' Col_bb and Col_dd are read at the same index as Col_fu, so these arrays must
                ' stay aligned.
                cdx.Text = Col_bb(ix)
                cdy.Text = Col_dd(ix)
                Exit Sub
            End If
        Next
        smsg = "<" & In_fu & ">が部材定義にみあたりません"
        ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Set_Gir_Ele(ByVal In_fu As String)

        Dim ix, iy As Short

        If 0 >= Len(Trim(In_fu)) Then Exit Sub

        For ix = 0 To Gir_n
            If Trim(In_fu) = Gir_fu(ix) Then
                ' master_Position decides which side's pair of boxes gets the width and depth. For
                ' example, "3-2" fills gb_R and gd_R.
                Select Case Me.master_Position
                    Case "3-1"
                        gb_L.Text = Gir_bb(ix)
                        gd_L.Text = Gir_dd(ix)
                    Case "3-2"
                        gb_R.Text = Gir_bb(ix)
                        gd_R.Text = Gir_dd(ix)
                    Case "3-3"
                        gb_U.Text = Gir_bb(ix)
                        gd_U.Text = Gir_dd(ix)
                    Case "3-4"
                        gb_D.Text = Gir_bb(ix)
                        gd_D.Text = Gir_dd(ix)
                    ' A matched code with an unrecognised position returns without writing any box
                    ' and without showing a message.
                    Case Else
                        Exit Sub
                End Select
                Exit Sub
            End If
        Next
        ' This is reached only when no entry in 0 to Gir_n matches the trimmed input.
        smsg = "<" & In_fu & ">が部材定義にみあたりません"
        ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Ffu_Enter(sender As Object, e As EventArgs) Handles ffu.Enter
        Call Label_Color_Set("基礎")
    End Sub

    Private Sub Znam_Enter(sender As Object, e As EventArgs) Handles znam.Enter
        Call Label_Color_Set("層名")
    End Sub

    ''' <summary>
    ''' Every label is first reset to LightGray, so only the labels for the current pos stay
    ''' highlighted. Any pos not listed leaves all of them gray.
    ''' </summary>
    Private Sub Label_Color_Set(ByVal pos As String)
        Dim i As Integer

        Label_sl.BackColor = Color.LightGray
        Label_Fvh.BackColor = Color.LightGray
        Label_Fvv.BackColor = Color.LightGray

        Label_Fu.BackColor = Color.LightGray
        Label_Fd.BackColor = Color.LightGray
        Label_Cu.BackColor = Color.LightGray
        Label_Cd.BackColor = Color.LightGray
        Label_Gl.BackColor = Color.LightGray
        Label_Gr.BackColor = Color.LightGray
        Label_Gu.BackColor = Color.LightGray
        Label_Gd.BackColor = Color.LightGray

        Select Case pos


            Case "基礎"
                Label_Fu.BackColor = Color.LightGreen
                Label_Fd.BackColor = Color.LightGreen
            Case "基礎ﾚﾍﾞﾙ"
                ' Label_sl is shared by "基礎ﾚﾍﾞﾙ" and "層名", so it turns blue for either one.
                Label_sl.BackColor = Color.Blue
                Label_Fvv.BackColor = Color.Blue
                Label_Fvh.BackColor = Color.Blue
            Case "層名"
                Label_sl.BackColor = Color.Blue
            Case "柱"
                Label_Cu.BackColor = Color.LightCyan
                Label_Cd.BackColor = Color.LightCyan
            Case "左梁"
                Label_Gl.BackColor = Color.LightCyan
            Case "右梁"
                Label_Gr.BackColor = Color.LightCyan
            Case "上梁"
                Label_Gu.BackColor = Color.LightCyan
            Case "下梁"
                Label_Gd.BackColor = Color.LightCyan


            Case Else

        End Select


    End Sub


End Class
