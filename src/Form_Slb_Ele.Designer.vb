<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Slb_Ele
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub

    'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Slb_Ele))
        Me.Label16 = New System.Windows.Forms.Label
        Me.Copy_fu = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tdp = New System.Windows.Forms.TextBox
        Me.tdk1 = New System.Windows.Forms.TextBox
        Me.tdk0 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.bfu = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.at0 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tup = New System.Windows.Forms.TextBox
        Me.tuk1 = New System.Windows.Forms.TextBox
        Me.tuk0 = New System.Windows.Forms.TextBox
        Me.Combo_typ = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.List_no = New System.Windows.Forms.ListBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.at1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cdp = New System.Windows.Forms.TextBox
        Me.cdk1 = New System.Windows.Forms.TextBox
        Me.cdk0 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cup = New System.Windows.Forms.TextBox
        Me.cuk1 = New System.Windows.Forms.TextBox
        Me.cuk0 = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label12 = New System.Windows.Forms.Label
        Me.Combo_koz = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.Zwak = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Zcon = New System.Windows.Forms.TextBox
        Me.ListBox_mas = New System.Windows.Forms.ListBox
        Me.jnl_tu = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Combo_jt_tu0 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_xu1 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_xu2 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_xd2 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_xd1 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_yd2 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_yd1 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_yu2 = New System.Windows.Forms.ComboBox
        Me.Combo_bz_yu1 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Combo_jt_tu1 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Combo_jt_cu1 = New System.Windows.Forms.ComboBox
        Me.jnl_cu = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Combo_jt_cu0 = New System.Windows.Forms.ComboBox
        Me.Combo_jt_td1 = New System.Windows.Forms.ComboBox
        Me.jnl_td = New System.Windows.Forms.TextBox
        Me.Combo_jt_td0 = New System.Windows.Forms.ComboBox
        Me.Combo_jt_cd1 = New System.Windows.Forms.ComboBox
        Me.jnl_cd = New System.Windows.Forms.TextBox
        Me.Combo_jt_cd0 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.sho_k = New System.Windows.Forms.TextBox
        Me.sho_n = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Combo_sho_j = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Combo_sho_z = New System.Windows.Forms.ComboBox
        Me.sho_jl = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.kho_jl = New System.Windows.Forms.TextBox
        Me.Combo_kho_j = New System.Windows.Forms.ComboBox
        Me.Combo_kho_z = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.kho_k = New System.Windows.Forms.TextBox
        Me.kho_n = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(402, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(67, 12)
        Me.Label16.TabIndex = 191
        Me.Label16.Text = "Copy元符号"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(402, 45)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 190
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "配筋ﾀｲﾌﾟ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(292, 286)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 175
        Me.Label5.Text = "下端"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tdp
        '
        Me.tdp.Location = New System.Drawing.Point(405, 283)
        Me.tdp.Name = "tdp"
        Me.tdp.Size = New System.Drawing.Size(43, 19)
        Me.tdp.TabIndex = 174
        Me.tdp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tdk1
        '
        Me.tdk1.Location = New System.Drawing.Point(367, 283)
        Me.tdk1.Name = "tdk1"
        Me.tdk1.Size = New System.Drawing.Size(32, 19)
        Me.tdk1.TabIndex = 173
        Me.tdk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tdk0
        '
        Me.tdk0.Location = New System.Drawing.Point(329, 283)
        Me.tdk0.Name = "tdk0"
        Me.tdk0.Size = New System.Drawing.Size(32, 19)
        Me.tdk0.TabIndex = 172
        Me.tdk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(410, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(30, 12)
        Me.Label4.TabIndex = 171
        Me.Label4.Text = "ピッチ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(327, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "鉄筋1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(312, 43)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 158
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(279, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 12)
        Me.Label6.TabIndex = 168
        Me.Label6.Text = "ｽﾗﾌﾞ厚"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'at0
        '
        Me.at0.Location = New System.Drawing.Point(329, 173)
        Me.at0.Name = "at0"
        Me.at0.Size = New System.Drawing.Size(50, 19)
        Me.at0.TabIndex = 167
        Me.at0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(292, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 166
        Me.Label3.Text = "上端"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tup
        '
        Me.tup.Location = New System.Drawing.Point(405, 263)
        Me.tup.Name = "tup"
        Me.tup.Size = New System.Drawing.Size(43, 19)
        Me.tup.TabIndex = 165
        Me.tup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tuk1
        '
        Me.tuk1.Location = New System.Drawing.Point(367, 263)
        Me.tuk1.Name = "tuk1"
        Me.tuk1.Size = New System.Drawing.Size(32, 19)
        Me.tuk1.TabIndex = 164
        Me.tuk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tuk0
        '
        Me.tuk0.Location = New System.Drawing.Point(329, 263)
        Me.tuk0.Name = "tuk0"
        Me.tuk0.Size = New System.Drawing.Size(32, 19)
        Me.tuk0.TabIndex = 163
        Me.tuk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_typ
        '
        Me.Combo_typ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_typ.FormattingEnabled = True
        Me.Combo_typ.Location = New System.Drawing.Point(329, 114)
        Me.Combo_typ.Name = "Combo_typ"
        Me.Combo_typ.Size = New System.Drawing.Size(105, 20)
        Me.Combo_typ.TabIndex = 162
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(312, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 157
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(24, 38)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(239, 496)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 154
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 155
        Me.Label15.Text = "    符 号"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(329, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 192
        Me.Label17.Text = "基端厚"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'at1
        '
        Me.at1.Location = New System.Drawing.Point(385, 173)
        Me.at1.Name = "at1"
        Me.at1.Size = New System.Drawing.Size(50, 19)
        Me.at1.TabIndex = 193
        Me.at1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(383, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 194
        Me.Label18.Text = "先端厚"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(282, 217)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "●短辺方向"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(282, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 206
        Me.Label8.Text = "●長辺方向"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(292, 394)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 205
        Me.Label9.Text = "下端"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cdp
        '
        Me.cdp.Location = New System.Drawing.Point(405, 391)
        Me.cdp.Name = "cdp"
        Me.cdp.Size = New System.Drawing.Size(43, 19)
        Me.cdp.TabIndex = 204
        Me.cdp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cdk1
        '
        Me.cdk1.Location = New System.Drawing.Point(367, 391)
        Me.cdk1.Name = "cdk1"
        Me.cdk1.Size = New System.Drawing.Size(32, 19)
        Me.cdk1.TabIndex = 203
        Me.cdk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cdk0
        '
        Me.cdk0.Location = New System.Drawing.Point(329, 391)
        Me.cdk0.Name = "cdk0"
        Me.cdk0.Size = New System.Drawing.Size(32, 19)
        Me.cdk0.TabIndex = 202
        Me.cdk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(292, 374)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 199
        Me.Label14.Text = "上端"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cup
        '
        Me.cup.Location = New System.Drawing.Point(405, 371)
        Me.cup.Name = "cup"
        Me.cup.Size = New System.Drawing.Size(43, 19)
        Me.cup.TabIndex = 198
        Me.cup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cuk1
        '
        Me.cuk1.Location = New System.Drawing.Point(367, 371)
        Me.cuk1.Name = "cuk1"
        Me.cuk1.Size = New System.Drawing.Size(32, 19)
        Me.cuk1.TabIndex = 197
        Me.cuk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cuk0
        '
        Me.cuk0.Location = New System.Drawing.Point(329, 371)
        Me.cuk0.Name = "cuk0"
        Me.cuk0.Size = New System.Drawing.Size(32, 19)
        Me.cuk0.TabIndex = 196
        Me.cuk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(108, 76)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.貼付けToolStripMenuItem.Text = "貼付け"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(104, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(292, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 208
        Me.Label12.Text = "構造"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_koz
        '
        Me.Combo_koz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_koz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_koz.FormattingEnabled = True
        Me.Combo_koz.Location = New System.Drawing.Point(329, 88)
        Me.Combo_koz.Name = "Combo_koz"
        Me.Combo_koz.Size = New System.Drawing.Size(105, 20)
        Me.Combo_koz.TabIndex = 207
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(504, 117)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(53, 12)
        Me.Label87.TabIndex = 238
        Me.Label87.Text = "型枠材料"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zwak
        '
        Me.Zwak.Location = New System.Drawing.Point(561, 114)
        Me.Zwak.Name = "Zwak"
        Me.Zwak.Size = New System.Drawing.Size(242, 19)
        Me.Zwak.TabIndex = 237
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(489, 92)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(68, 12)
        Me.Label66.TabIndex = 236
        Me.Label66.Text = "ｺﾝｸﾘｰﾄ材料"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zcon
        '
        Me.Zcon.Location = New System.Drawing.Point(561, 89)
        Me.Zcon.Name = "Zcon"
        Me.Zcon.Size = New System.Drawing.Size(242, 19)
        Me.Zcon.TabIndex = 235
        '
        'ListBox_mas
        '
        Me.ListBox_mas.BackColor = System.Drawing.Color.White
        Me.ListBox_mas.FormattingEnabled = True
        Me.ListBox_mas.ItemHeight = 12
        Me.ListBox_mas.Location = New System.Drawing.Point(821, 25)
        Me.ListBox_mas.Name = "ListBox_mas"
        Me.ListBox_mas.Size = New System.Drawing.Size(145, 508)
        Me.ListBox_mas.TabIndex = 239
        '
        'jnl_tu
        '
        Me.jnl_tu.Location = New System.Drawing.Point(751, 262)
        Me.jnl_tu.Name = "jnl_tu"
        Me.jnl_tu.Size = New System.Drawing.Size(46, 19)
        Me.jnl_tu.TabIndex = 241
        Me.jnl_tu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(739, 240)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(64, 12)
        Me.Label69.TabIndex = 243
        Me.Label69.Text = "重ね継手長"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(607, 240)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(59, 12)
        Me.Label68.TabIndex = 242
        Me.Label68.Text = "鉄筋1継手"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_jt_tu0
        '
        Me.Combo_jt_tu0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_tu0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_tu0.FormattingEnabled = True
        Me.Combo_jt_tu0.Location = New System.Drawing.Point(607, 262)
        Me.Combo_jt_tu0.Name = "Combo_jt_tu0"
        Me.Combo_jt_tu0.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_tu0.TabIndex = 240
        '
        'Combo_bz_xu1
        '
        Me.Combo_bz_xu1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_xu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_xu1.FormattingEnabled = True
        Me.Combo_bz_xu1.Location = New System.Drawing.Point(463, 262)
        Me.Combo_bz_xu1.Name = "Combo_bz_xu1"
        Me.Combo_bz_xu1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_xu1.TabIndex = 244
        '
        'Combo_bz_xu2
        '
        Me.Combo_bz_xu2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_xu2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_xu2.FormattingEnabled = True
        Me.Combo_bz_xu2.Location = New System.Drawing.Point(530, 262)
        Me.Combo_bz_xu2.Name = "Combo_bz_xu2"
        Me.Combo_bz_xu2.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_xu2.TabIndex = 245
        '
        'Combo_bz_xd2
        '
        Me.Combo_bz_xd2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_xd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_xd2.FormattingEnabled = True
        Me.Combo_bz_xd2.Location = New System.Drawing.Point(530, 283)
        Me.Combo_bz_xd2.Name = "Combo_bz_xd2"
        Me.Combo_bz_xd2.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_xd2.TabIndex = 247
        '
        'Combo_bz_xd1
        '
        Me.Combo_bz_xd1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_xd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_xd1.FormattingEnabled = True
        Me.Combo_bz_xd1.Location = New System.Drawing.Point(463, 283)
        Me.Combo_bz_xd1.Name = "Combo_bz_xd1"
        Me.Combo_bz_xd1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_xd1.TabIndex = 246
        '
        'Combo_bz_yd2
        '
        Me.Combo_bz_yd2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_yd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_yd2.FormattingEnabled = True
        Me.Combo_bz_yd2.Location = New System.Drawing.Point(530, 391)
        Me.Combo_bz_yd2.Name = "Combo_bz_yd2"
        Me.Combo_bz_yd2.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_yd2.TabIndex = 251
        '
        'Combo_bz_yd1
        '
        Me.Combo_bz_yd1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_yd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_yd1.FormattingEnabled = True
        Me.Combo_bz_yd1.Location = New System.Drawing.Point(463, 391)
        Me.Combo_bz_yd1.Name = "Combo_bz_yd1"
        Me.Combo_bz_yd1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_yd1.TabIndex = 250
        '
        'Combo_bz_yu2
        '
        Me.Combo_bz_yu2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_yu2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_yu2.FormattingEnabled = True
        Me.Combo_bz_yu2.Location = New System.Drawing.Point(530, 370)
        Me.Combo_bz_yu2.Name = "Combo_bz_yu2"
        Me.Combo_bz_yu2.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_yu2.TabIndex = 249
        '
        'Combo_bz_yu1
        '
        Me.Combo_bz_yu1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bz_yu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bz_yu1.FormattingEnabled = True
        Me.Combo_bz_yu1.Location = New System.Drawing.Point(463, 370)
        Me.Combo_bz_yu1.Name = "Combo_bz_yu1"
        Me.Combo_bz_yu1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_bz_yu1.TabIndex = 248
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(470, 240)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 252
        Me.Label19.Text = "鉄筋1材種"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(539, 240)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 253
        Me.Label20.Text = "鉄筋2材種"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(365, 240)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 254
        Me.Label21.Text = "鉄筋2"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(365, 348)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 259
        Me.Label10.Text = "鉄筋2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(539, 348)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 258
        Me.Label11.Text = "鉄筋2材種"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(470, 348)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(59, 12)
        Me.Label22.TabIndex = 257
        Me.Label22.Text = "鉄筋1材種"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(410, 348)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(30, 12)
        Me.Label23.TabIndex = 256
        Me.Label23.Text = "ピッチ"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(327, 348)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(35, 12)
        Me.Label24.TabIndex = 255
        Me.Label24.Text = "鉄筋1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_jt_tu1
        '
        Me.Combo_jt_tu1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_tu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_tu1.FormattingEnabled = True
        Me.Combo_jt_tu1.Location = New System.Drawing.Point(674, 262)
        Me.Combo_jt_tu1.Name = "Combo_jt_tu1"
        Me.Combo_jt_tu1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_tu1.TabIndex = 260
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(674, 240)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 261
        Me.Label25.Text = "鉄筋2継手"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(674, 348)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 267
        Me.Label26.Text = "鉄筋2継手"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_jt_cu1
        '
        Me.Combo_jt_cu1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_cu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_cu1.FormattingEnabled = True
        Me.Combo_jt_cu1.Location = New System.Drawing.Point(674, 370)
        Me.Combo_jt_cu1.Name = "Combo_jt_cu1"
        Me.Combo_jt_cu1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_cu1.TabIndex = 266
        '
        'jnl_cu
        '
        Me.jnl_cu.Location = New System.Drawing.Point(751, 370)
        Me.jnl_cu.Name = "jnl_cu"
        Me.jnl_cu.Size = New System.Drawing.Size(46, 19)
        Me.jnl_cu.TabIndex = 263
        Me.jnl_cu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(739, 348)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 12)
        Me.Label27.TabIndex = 265
        Me.Label27.Text = "重ね継手長"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(607, 348)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 264
        Me.Label28.Text = "鉄筋1継手"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_jt_cu0
        '
        Me.Combo_jt_cu0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_cu0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_cu0.FormattingEnabled = True
        Me.Combo_jt_cu0.Location = New System.Drawing.Point(607, 370)
        Me.Combo_jt_cu0.Name = "Combo_jt_cu0"
        Me.Combo_jt_cu0.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_cu0.TabIndex = 262
        '
        'Combo_jt_td1
        '
        Me.Combo_jt_td1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_td1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_td1.FormattingEnabled = True
        Me.Combo_jt_td1.Location = New System.Drawing.Point(674, 283)
        Me.Combo_jt_td1.Name = "Combo_jt_td1"
        Me.Combo_jt_td1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_td1.TabIndex = 270
        '
        'jnl_td
        '
        Me.jnl_td.Location = New System.Drawing.Point(751, 283)
        Me.jnl_td.Name = "jnl_td"
        Me.jnl_td.Size = New System.Drawing.Size(46, 19)
        Me.jnl_td.TabIndex = 269
        Me.jnl_td.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_jt_td0
        '
        Me.Combo_jt_td0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_td0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_td0.FormattingEnabled = True
        Me.Combo_jt_td0.Location = New System.Drawing.Point(607, 283)
        Me.Combo_jt_td0.Name = "Combo_jt_td0"
        Me.Combo_jt_td0.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_td0.TabIndex = 268
        '
        'Combo_jt_cd1
        '
        Me.Combo_jt_cd1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_cd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_cd1.FormattingEnabled = True
        Me.Combo_jt_cd1.Location = New System.Drawing.Point(674, 391)
        Me.Combo_jt_cd1.Name = "Combo_jt_cd1"
        Me.Combo_jt_cd1.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_cd1.TabIndex = 273
        '
        'jnl_cd
        '
        Me.jnl_cd.Location = New System.Drawing.Point(751, 391)
        Me.jnl_cd.Name = "jnl_cd"
        Me.jnl_cd.Size = New System.Drawing.Size(46, 19)
        Me.jnl_cd.TabIndex = 272
        Me.jnl_cd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_jt_cd0
        '
        Me.Combo_jt_cd0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jt_cd0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jt_cd0.FormattingEnabled = True
        Me.Combo_jt_cd0.Location = New System.Drawing.Point(607, 391)
        Me.Combo_jt_cd0.Name = "Combo_jt_cd0"
        Me.Combo_jt_cd0.Size = New System.Drawing.Size(71, 20)
        Me.Combo_jt_cd0.TabIndex = 271
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(375, 466)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 281
        Me.Label29.Text = "径"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(332, 466)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 279
        Me.Label31.Text = "本数"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(282, 444)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(126, 12)
        Me.Label32.TabIndex = 278
        Me.Label32.Text = "●片持ｽﾗﾌﾞ長辺補強筋"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(292, 492)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 277
        Me.Label33.Text = "先端"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sho_k
        '
        Me.sho_k.Location = New System.Drawing.Point(367, 489)
        Me.sho_k.Name = "sho_k"
        Me.sho_k.Size = New System.Drawing.Size(32, 19)
        Me.sho_k.TabIndex = 275
        Me.sho_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sho_n
        '
        Me.sho_n.Location = New System.Drawing.Point(329, 489)
        Me.sho_n.Name = "sho_n"
        Me.sho_n.Size = New System.Drawing.Size(32, 19)
        Me.sho_n.TabIndex = 274
        Me.sho_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(492, 465)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 285
        Me.Label30.Text = "鉄筋継手"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_sho_j
        '
        Me.Combo_sho_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sho_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sho_j.FormattingEnabled = True
        Me.Combo_sho_j.Location = New System.Drawing.Point(482, 488)
        Me.Combo_sho_j.Name = "Combo_sho_j"
        Me.Combo_sho_j.Size = New System.Drawing.Size(71, 20)
        Me.Combo_sho_j.TabIndex = 284
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(414, 466)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 283
        Me.Label34.Text = "鉄筋材種"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_sho_z
        '
        Me.Combo_sho_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sho_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sho_z.FormattingEnabled = True
        Me.Combo_sho_z.Location = New System.Drawing.Point(405, 488)
        Me.Combo_sho_z.Name = "Combo_sho_z"
        Me.Combo_sho_z.Size = New System.Drawing.Size(71, 20)
        Me.Combo_sho_z.TabIndex = 282
        '
        'sho_jl
        '
        Me.sho_jl.Location = New System.Drawing.Point(555, 489)
        Me.sho_jl.Name = "sho_jl"
        Me.sho_jl.Size = New System.Drawing.Size(46, 19)
        Me.sho_jl.TabIndex = 286
        Me.sho_jl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(553, 466)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 12)
        Me.Label35.TabIndex = 287
        Me.Label35.Text = "重ね継手長"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kho_jl
        '
        Me.kho_jl.Location = New System.Drawing.Point(555, 514)
        Me.kho_jl.Name = "kho_jl"
        Me.kho_jl.Size = New System.Drawing.Size(46, 19)
        Me.kho_jl.TabIndex = 293
        Me.kho_jl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_kho_j
        '
        Me.Combo_kho_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_kho_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_kho_j.FormattingEnabled = True
        Me.Combo_kho_j.Location = New System.Drawing.Point(482, 513)
        Me.Combo_kho_j.Name = "Combo_kho_j"
        Me.Combo_kho_j.Size = New System.Drawing.Size(71, 20)
        Me.Combo_kho_j.TabIndex = 292
        '
        'Combo_kho_z
        '
        Me.Combo_kho_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_kho_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_kho_z.FormattingEnabled = True
        Me.Combo_kho_z.Location = New System.Drawing.Point(405, 513)
        Me.Combo_kho_z.Name = "Combo_kho_z"
        Me.Combo_kho_z.Size = New System.Drawing.Size(71, 20)
        Me.Combo_kho_z.TabIndex = 291
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(292, 517)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 290
        Me.Label36.Text = "基端"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kho_k
        '
        Me.kho_k.Location = New System.Drawing.Point(367, 514)
        Me.kho_k.Name = "kho_k"
        Me.kho_k.Size = New System.Drawing.Size(32, 19)
        Me.kho_k.TabIndex = 289
        Me.kho_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kho_n
        '
        Me.kho_n.Location = New System.Drawing.Point(329, 514)
        Me.kho_n.Name = "kho_n"
        Me.kho_n.Size = New System.Drawing.Size(32, 19)
        Me.kho_n.TabIndex = 288
        Me.kho_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form_Slb_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 554)
        Me.Controls.Add(Me.kho_jl)
        Me.Controls.Add(Me.Combo_kho_j)
        Me.Controls.Add(Me.Combo_kho_z)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.kho_k)
        Me.Controls.Add(Me.kho_n)
        Me.Controls.Add(Me.sho_jl)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Combo_sho_j)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Combo_sho_z)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.sho_k)
        Me.Controls.Add(Me.sho_n)
        Me.Controls.Add(Me.Combo_jt_cd1)
        Me.Controls.Add(Me.jnl_cd)
        Me.Controls.Add(Me.Combo_jt_cd0)
        Me.Controls.Add(Me.Combo_jt_td1)
        Me.Controls.Add(Me.jnl_td)
        Me.Controls.Add(Me.Combo_jt_td0)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Combo_jt_cu1)
        Me.Controls.Add(Me.jnl_cu)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Combo_jt_cu0)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Combo_jt_tu1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Combo_bz_yu1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Combo_bz_yd2)
        Me.Controls.Add(Me.Combo_bz_xd2)
        Me.Controls.Add(Me.Combo_bz_yd1)
        Me.Controls.Add(Me.Combo_bz_yu2)
        Me.Controls.Add(Me.Label87)
        Me.Controls.Add(Me.Combo_bz_xd1)
        Me.Controls.Add(Me.Combo_bz_xu2)
        Me.Controls.Add(Me.Combo_bz_xu1)
        Me.Controls.Add(Me.jnl_tu)
        Me.Controls.Add(Me.ListBox_mas)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Zwak)
        Me.Controls.Add(Me.Combo_jt_tu0)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Zcon)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Combo_koz)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cdp)
        Me.Controls.Add(Me.cdk1)
        Me.Controls.Add(Me.cdk0)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cup)
        Me.Controls.Add(Me.cuk1)
        Me.Controls.Add(Me.cuk0)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.at1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Copy_fu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tdp)
        Me.Controls.Add(Me.tdk1)
        Me.Controls.Add(Me.tdk0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.at0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tup)
        Me.Controls.Add(Me.tuk0)
        Me.Controls.Add(Me.tuk1)
        Me.Controls.Add(Me.Combo_typ)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.Label15)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Slb_Ele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "スラブリスト"
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Copy_fu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tdp As System.Windows.Forms.TextBox
    Friend WithEvents tdk1 As System.Windows.Forms.TextBox
    Friend WithEvents tdk0 As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bfu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents at0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tup As System.Windows.Forms.TextBox
    Friend WithEvents tuk1 As System.Windows.Forms.TextBox
    Friend WithEvents tuk0 As System.Windows.Forms.TextBox
    Friend WithEvents Combo_typ As System.Windows.Forms.ComboBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents List_no As System.Windows.Forms.ListBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents at1 As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cdp As System.Windows.Forms.TextBox
    Friend WithEvents cdk1 As System.Windows.Forms.TextBox
    Friend WithEvents cdk0 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cup As System.Windows.Forms.TextBox
    Friend WithEvents cuk1 As System.Windows.Forms.TextBox
    Friend WithEvents cuk0 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Combo_koz As System.Windows.Forms.ComboBox
    Public WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Zwak As System.Windows.Forms.TextBox
    Public WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Zcon As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_mas As System.Windows.Forms.ListBox
    Friend WithEvents jnl_tu As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Combo_jt_tu0 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_xu1 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_xu2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_xd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_xd1 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_yd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_yd1 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_yu2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bz_yu1 As System.Windows.Forms.ComboBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Combo_jt_tu1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Combo_jt_cu1 As System.Windows.Forms.ComboBox
    Friend WithEvents jnl_cu As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Combo_jt_cu0 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_jt_td1 As System.Windows.Forms.ComboBox
    Friend WithEvents jnl_td As System.Windows.Forms.TextBox
    Friend WithEvents Combo_jt_td0 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_jt_cd1 As System.Windows.Forms.ComboBox
    Friend WithEvents jnl_cd As System.Windows.Forms.TextBox
    Friend WithEvents Combo_jt_cd0 As System.Windows.Forms.ComboBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents sho_k As System.Windows.Forms.TextBox
    Friend WithEvents sho_n As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Combo_sho_j As System.Windows.Forms.ComboBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Combo_sho_z As System.Windows.Forms.ComboBox
    Friend WithEvents sho_jl As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents kho_jl As System.Windows.Forms.TextBox
    Friend WithEvents Combo_kho_j As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_kho_z As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents kho_k As System.Windows.Forms.TextBox
    Friend WithEvents kho_n As System.Windows.Forms.TextBox
#End Region
End Class
