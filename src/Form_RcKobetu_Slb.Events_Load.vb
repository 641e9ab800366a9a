' Load handler that builds the form's whole starting state from the data directory. It sets the
' title and menu lock state, loads master data and list counts, expands the slab, column and
' girder element lists, computes volumes, then formats and fills the grid. After that it fills the
' combo choices and re-enters the first grid cell.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

#Region "初期処理"

    Private Sub Form_Rckobetu_Slb_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Visible = True
        ' The title joins Taitol, "／", Data_Dir, two full-width spaces and Data_Nam in ≪≫.
        Text = Taitol + "／" + Data_Dir + "　　" + "≪" + Data_Nam + "≫"
        ImeMode = System.Windows.Forms.ImeMode.Off

        '20210519
        Menu_Rock_On()                         'ロックオフの表示
        ' The form's own Name is passed to the file-based menu lock.
        Menu_Rock_File(Name)

        Me.WindowState = FormWindowState.Maximized

        'データパスの設定
        Data_path = Data_Dir + "\" + "RC個別ｽﾗﾌﾞ_Input" + ".dat"

        'データのロード
        Call Get_Koj_Kbn_master()

        Dim str As String = ""

        ' The three list counts are read before the element lists are expanded.
        Call Get_Slb_Lst_Count()
        Call Get_Gir_Lst_Count()
        Call Get_Cig_Lst_Count()

        ' Each element list path is Data_Dir plus a relative path held in a shared field.
        Dim Slb_Mat_Read_path As String = Data_Dir & "\" & Slb_Ele_Lst_path
        Call Slb_Ele_Development(Slb_Mat_Read_path)

        Dim Col_Mat_Read_path As String = Data_Dir & "\" & Cig_Ele_Lst_path
        Call Col_Ele_Development(Col_Mat_Read_path)

        Dim Gir_Mat_Read_path As String = Data_Dir & "\" & Gir_Ele_Lst_path
        Call Gir_Ele_Development(Gir_Mat_Read_path)

        Call Get_rc_vol_Z()
        Call Get_rc_vol_XY()

        Call Set_DataGrid_Format()

        Me.Start_DataGridview1()

        ' Every pick-up combo gets the same three items, so index 0 is blank, 1 拾わない and 2 拾う.
        Combo_ukeX.Items.Add("")
        Combo_ukeX.Items.Add("拾わない")
        Combo_ukeX.Items.Add("拾う")

        Combo_ukeY.Items.Add("")
        Combo_ukeY.Items.Add("拾わない")
        Combo_ukeY.Items.Add("拾う")

        Combo_wakL.Items.Add("")
        Combo_wakL.Items.Add("拾わない")
        Combo_wakL.Items.Add("拾う")

        Combo_wakR.Items.Add("")
        Combo_wakR.Items.Add("拾わない")
        Combo_wakR.Items.Add("拾う")

        Combo_wakU.Items.Add("")
        Combo_wakU.Items.Add("拾わない")
        Combo_wakU.Items.Add("拾う")

        Combo_wakD.Items.Add("")
        Combo_wakD.Items.Add("拾わない")
        Combo_wakD.Items.Add("拾う")

        ' Combo_calc has four items: index 3 is 自動.
        Combo_calc.Items.Add("")
        Combo_calc.Items.Add("基本ｽﾊﾟﾝ直接入力")
        Combo_calc.Items.Add("内法長さ直接入力")
        Combo_calc.Items.Add("自動")

        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        ' Clearing the cell first makes CellEnter fire even if (0,0) was already current; the grid
        ' needs at least one row and column here.
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

#End Region

End Class
