''' <summary>
''' 建物DB部材編集。階と部位を選ぶと、その層に配置済みの部材を ListBox1 に並べる。選んだ行 (複数可) を
''' ComboBox_Fug の部材に差し替え、「DB更新して終了」で *_Pos_DB.dat に書き戻す。位置は変えない。
''' </summary>
Public Class Form_DB_Position_Buzai

    Dim Taitol As String
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    ''' <summary>
    ''' ListBox1 の各行が指す配置データ番号。
    ''' </summary>
    Dim Lst_No As New List(Of Integer)

    ''' <summary>
    ''' Both combo boxes are filled before their SelectedIndex is set, because setting it fires the
    ''' handlers that call Show_List.
    ''' </summary>
    Private Sub Form_DB_Position_Buzai_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim m As Integer

        Taitol = "建物DB部材編集"
        Menu_Rock_On()
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Get_Db_Pos_Start()

        For m = 0 To rc_vol_Z_n
            ComboBox_Kai.Items.Add(rc_vol_Z_snm(m) & "")
        Next
        ComboBox_Bui.Items.AddRange(Db_Pos_Bui_nam)
        ComboBox_Kai.SelectedIndex = 0
        ' The floor is selected first, so Show_List runs from the floor handler while the part is
        ' still -1 and returns at once. It lists for real after the part is selected.
        ComboBox_Bui.SelectedIndex = 0
    End Sub

    Private Sub Form_DB_Position_Buzai_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Menu_Rock_Off()
    End Sub

    Private Sub ComboBox_Bui_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Bui.SelectedIndexChanged
        ComboBox_Fug.Items.Clear()
        ' The first code is preselected so that Button1 has a replacement code ready.
        ComboBox_Fug.Items.AddRange(Get_Db_Pos_Lst(ComboBox_Bui.SelectedIndex).ToArray)
        If ComboBox_Fug.Items.Count > 0 Then ComboBox_Fug.SelectedIndex = 0
        Show_List()
    End Sub

    Private Sub ComboBox_Kai_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Kai.SelectedIndexChanged
        Show_List()
    End Sub

    ''' <summary>
    ''' 選んだ部位の配置データのうち、i端の高さが選んだ層の範囲 (Include_z_pos) にあるものを並べる。
    ''' </summary>
    Private Sub Show_List()
        Dim bui As Short = ComboBox_Bui.SelectedIndex
        Dim i, n As Integer
        Dim fug As String = ""
        Dim nam As String = ""
        Dim x, y, z, x2, y2 As Double

        ' Either box can still be -1 during Load, before both have been filled.
        If bui < 0 Or ComboBox_Kai.SelectedIndex < 0 Then Exit Sub
        Select Case bui
            Case 0 : n = Col_Pos_Cnt
            Case 1 : n = Gir_Pos_Cnt
            Case 2 : n = Fnd_Pos_Cnt
            Case 3 : n = Flo_Pos_Cnt
            Case 4 : n = Wal_Pos_Cnt
            Case 5 : n = Gmas_Pos_Cnt
        End Select
        ListBox1.Items.Clear()
        Lst_No.Clear()
        For i = 0 To n - 1
            Get_Db_Pos_Item(bui, i, fug, x, y, z, x2, y2)
            nam = ""
            ' Include_z_pos returns in nam the name of the floor whose range contains z. A member
            ' is listed when that name equals the floor box's text, rather than when its z exactly
            ' matches a level.
            Include_z_pos(z, nam)
            If Len(fug) <= 0 Or nam <> ComboBox_Kai.Text Then Continue For
            ' Lst_No stays parallel to ListBox1, so a selected row index maps straight to a data
            ' slot.
            Lst_No.Add(i)
            ' Both ends are shown for every part, including columns and foundations.
            ListBox1.Items.Add(fug & "  (" & x & ", " & y & ")-(" & x2 & ", " & y2 & ")")
        Next
    End Sub

    ''' <summary>
    ''' 部材変更。ListBox1 で選んだ配置済み部材すべてを ComboBox_Fug の部材にする。
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim code As String = Trim(ComboBox_Fug.Text)

        If ListBox1.SelectedIndices.Count <= 0 Or Len(code) <= 0 Then
            smsg = "<変更する部材>と<変更後の部材符号>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Every selected row is changed. The floor name passed is the floor box's text, so each
        ' changed member is tagged with the selected floor. Its coordinates are not touched.
        For Each idx As Integer In ListBox1.SelectedIndices
            Set_Db_Pos_Fug(ComboBox_Bui.SelectedIndex, Lst_No(idx), ComboBox_Kai.Text, code)
        Next
        ' The list is rebuilt, which clears the current selection.
        Show_List()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ans = MessageBox.Show("変更を建物DBに書き込んで終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes writes and closes the form. No and Cancel both leave it open.
        If ans <> MsgBoxResult.Yes Then Exit Sub
        Put_Db_Position_Data()
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Nothing is written here, and FormClosed still runs Menu_Rock_Off.
        ans = MessageBox.Show("加えた変更を更新しないで終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then Exit Sub
        Me.Close()
    End Sub

End Class
