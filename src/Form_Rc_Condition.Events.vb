' Sets up the condition-settings form on Load and saves it on close. Load titles the window, locks
' the menus, sets Data_path and fills every combo box. It then runs the rebar master check, and
' only when that check returns no message does it read the stored settings into the controls and
' set Data_loaded. FormClosed relies on that flag before writing, then unlocks the menus.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class Form_Rc_Condition
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label127 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
#End Region 
#Region "Windows フォーム デザイナーによって管理されます "

#End Region

    Private Sub Form_Rc_Condition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sp() As String
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        Call Menu_Rock_On()

        ' Data_path is assigned before the master check and Get_Data run, so it already names this
        ' form's file under Data_Dir when those calls execute.
        Data_path = Data_Dir & "\Rc_Condition.dat"
        '---<<初期設定>>-------------------------------------------------------
        Call Set_DataGrid_Format()

        ComboBox_Fnd_mas.Items.Add("自動計算する")
        ComboBox_Fnd_mas.Items.Add("自動計算しない")
        '矩計算
        Combo_Wak.Items.Add("")
        Combo_Wak.Items.Add("拾わない")
        Combo_Wak.Items.Add("拾う")
        Combo_Bar.Items.Add("")
        Combo_Bar.Items.Add("拾わない")
        Combo_Bar.Items.Add("拾う")
        '直接入力データー出力設定
        Combo_sou_con.Items.Add("")
        Combo_sou_con.Items.Add("出力しない")
        Combo_sou_con.Items.Add("出力する")
        Combo_sou_wak.Items.Add("")
        Combo_sou_wak.Items.Add("出力しない")
        Combo_sou_wak.Items.Add("出力する")


        ' All six combos get the same three items in this order, so a given index means the same
        ' choice in each.
        sp = New String(2) {"梁STP同径同ﾋﾟｯﾁ", "直接入力→", "なし"}
        For i As Short = 0 To 2
            ComboBox_tat0.Items.Add(sp(i))
            ComboBox_yok0.Items.Add(sp(i))
            ComboBox_tat1.Items.Add(sp(i))
            ComboBox_yok1.Items.Add(sp(i))
            ComboBox_tat2.Items.Add(sp(i))
            ComboBox_yok2.Items.Add(sp(i))
        Next

        Dim bmsg As String = ""
        '----< 鉄筋ﾏｽﾀｰ補正 >----------
        Call Set_RcKutai_master(bmsg)
        ' Trim counts a message of only spaces as no problem found.
        If Len(Trim(bmsg)) > 0 Then
            smsg = bmsg & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Returning here skips Get_Data and leaves Label_mes as designed. Data_loaded stays
            ' False, so FormClosed does not save the controls over the data file.
            Exit Sub
        End If

        Call Get_Data()
        Data_loaded = True

        Label_mes.Text = ""
    End Sub

    Private Sub Form_Rc_Condition_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This saves only when Load read the data file, not after the early return in Load.
        If Data_loaded Then Call Put_Data()
        Call Menu_Rock_Off()
    End Sub

End Class
