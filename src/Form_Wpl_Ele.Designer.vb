<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Wpl_Ele
#Region "Windows フォーム デザイナーで生成されたコード "
	Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents List_no As System.Windows.Forms.ListBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Combo_typ As System.Windows.Forms.ComboBox
	Friend WithEvents bfu As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents atu As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents t_p As System.Windows.Forms.TextBox
	Friend WithEvents tk1 As System.Windows.Forms.TextBox
	Friend WithEvents tk0 As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents y_p As System.Windows.Forms.TextBox
	Friend WithEvents yk1 As System.Windows.Forms.TextBox
	Friend WithEvents yk0 As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents hbp As System.Windows.Forms.TextBox
	Friend WithEvents hbk As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents ktk As System.Windows.Forms.TextBox
	Friend WithEvents ktn As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents kyk As System.Windows.Forms.TextBox
	Friend WithEvents kyn As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents knk As System.Windows.Forms.TextBox
	Friend WithEvents knn As System.Windows.Forms.TextBox
	Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents 貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Copy_fu As System.Windows.Forms.TextBox
	Public WithEvents Label87 As System.Windows.Forms.Label
	Friend WithEvents Zwak As System.Windows.Forms.TextBox
	Public WithEvents Label66 As System.Windows.Forms.Label
	Friend WithEvents Zcon As System.Windows.Forms.TextBox
	Friend WithEvents ListBox_mas As System.Windows.Forms.ListBox
	Friend WithEvents Kai_n As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents yk11 As System.Windows.Forms.TextBox
	Friend WithEvents y_p10 As System.Windows.Forms.TextBox
	Friend WithEvents yk10 As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents tk11 As System.Windows.Forms.TextBox
	Friend WithEvents t_p10 As System.Windows.Forms.TextBox
	Friend WithEvents tk10 As System.Windows.Forms.TextBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Combo_syu As System.Windows.Forms.ComboBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Wpl_Ele))
		Me.List_no = New System.Windows.Forms.ListBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Combo_typ = New System.Windows.Forms.ComboBox()
		Me.bfu = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.atu = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.t_p = New System.Windows.Forms.TextBox()
		Me.tk1 = New System.Windows.Forms.TextBox()
		Me.tk0 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.y_p = New System.Windows.Forms.TextBox()
		Me.yk1 = New System.Windows.Forms.TextBox()
		Me.yk0 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.hbp = New System.Windows.Forms.TextBox()
		Me.hbk = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.ktk = New System.Windows.Forms.TextBox()
		Me.ktn = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.kyk = New System.Windows.Forms.TextBox()
		Me.kyn = New System.Windows.Forms.TextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.knk = New System.Windows.Forms.TextBox()
		Me.knn = New System.Windows.Forms.TextBox()
		Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
		Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Copy_fu = New System.Windows.Forms.TextBox()
		Me.Label87 = New System.Windows.Forms.Label()
		Me.Zwak = New System.Windows.Forms.TextBox()
		Me.Label66 = New System.Windows.Forms.Label()
		Me.Zcon = New System.Windows.Forms.TextBox()
		Me.ListBox_mas = New System.Windows.Forms.ListBox()
		Me.Kai_n = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.yk11 = New System.Windows.Forms.TextBox()
		Me.y_p10 = New System.Windows.Forms.TextBox()
		Me.yk10 = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.tk11 = New System.Windows.Forms.TextBox()
		Me.t_p10 = New System.Windows.Forms.TextBox()
		Me.tk10 = New System.Windows.Forms.TextBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Combo_syu = New System.Windows.Forms.ComboBox()
		Me.ContextMenuStrip3.SuspendLayout()
		Me.SuspendLayout()
		'
		'List_no
		'
		Me.List_no.BackColor = System.Drawing.SystemColors.Window
		Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
		Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List_no.ItemHeight = 12
		Me.List_no.Location = New System.Drawing.Point(23, 39)
		Me.List_no.Name = "List_no"
		Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List_no.Size = New System.Drawing.Size(252, 508)
		Me.List_no.Sorted = True
		Me.List_no.TabIndex = 35
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(23, 23)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(193, 17)
		Me.Label15.TabIndex = 36
		Me.Label15.Text = "    符 号"
		'
		'Combo_typ
		'
		Me.Combo_typ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.Combo_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo_typ.FormattingEnabled = True
		Me.Combo_typ.Location = New System.Drawing.Point(401, 158)
		Me.Combo_typ.Name = "Combo_typ"
		Me.Combo_typ.Size = New System.Drawing.Size(90, 20)
		Me.Combo_typ.TabIndex = 118
		'
		'bfu
		'
		Me.bfu.Location = New System.Drawing.Point(311, 44)
		Me.bfu.Name = "bfu"
		Me.bfu.Size = New System.Drawing.Size(65, 19)
		Me.bfu.TabIndex = 113
		Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label13.Location = New System.Drawing.Point(311, 23)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(65, 18)
		Me.Label13.TabIndex = 112
		Me.Label13.Text = "符号"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(358, 90)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(29, 12)
		Me.Label6.TabIndex = 124
		Me.Label6.Text = "壁厚"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'atu
		'
		Me.atu.Location = New System.Drawing.Point(401, 87)
		Me.atu.Name = "atu"
		Me.atu.Size = New System.Drawing.Size(50, 19)
		Me.atu.TabIndex = 123
		Me.atu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(358, 217)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(29, 12)
		Me.Label3.TabIndex = 122
		Me.Label3.Text = "縦筋"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		't_p
		'
		Me.t_p.Location = New System.Drawing.Point(477, 214)
		Me.t_p.Name = "t_p"
		Me.t_p.Size = New System.Drawing.Size(50, 19)
		Me.t_p.TabIndex = 121
		Me.t_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'tk1
		'
		Me.tk1.Location = New System.Drawing.Point(439, 214)
		Me.tk1.Name = "tk1"
		Me.tk1.Size = New System.Drawing.Size(32, 19)
		Me.tk1.TabIndex = 120
		Me.tk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'tk0
		'
		Me.tk0.Location = New System.Drawing.Point(401, 214)
		Me.tk0.Name = "tk0"
		Me.tk0.Size = New System.Drawing.Size(32, 19)
		Me.tk0.TabIndex = 119
		Me.tk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(335, 161)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(52, 12)
		Me.Label1.TabIndex = 125
		Me.Label1.Text = "配筋ﾀｲﾌﾟ"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(401, 192)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(60, 17)
		Me.Label2.TabIndex = 126
		Me.Label2.Text = "鉄筋径"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(358, 237)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(29, 12)
		Me.Label5.TabIndex = 131
		Me.Label5.Text = "横筋"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'y_p
		'
		Me.y_p.Location = New System.Drawing.Point(477, 234)
		Me.y_p.Name = "y_p"
		Me.y_p.Size = New System.Drawing.Size(50, 19)
		Me.y_p.TabIndex = 130
		Me.y_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'yk1
		'
		Me.yk1.Location = New System.Drawing.Point(439, 234)
		Me.yk1.Name = "yk1"
		Me.yk1.Size = New System.Drawing.Size(32, 19)
		Me.yk1.TabIndex = 129
		Me.yk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'yk0
		'
		Me.yk0.Location = New System.Drawing.Point(401, 234)
		Me.yk0.Name = "yk0"
		Me.yk0.Size = New System.Drawing.Size(32, 19)
		Me.yk0.TabIndex = 128
		Me.yk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(346, 276)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(41, 12)
		Me.Label7.TabIndex = 135
		Me.Label7.Text = "幅止筋"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'hbp
		'
		Me.hbp.Location = New System.Drawing.Point(477, 273)
		Me.hbp.Name = "hbp"
		Me.hbp.Size = New System.Drawing.Size(50, 19)
		Me.hbp.TabIndex = 134
		Me.hbp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'hbk
		'
		Me.hbk.Location = New System.Drawing.Point(401, 273)
		Me.hbk.Name = "hbk"
		Me.hbk.Size = New System.Drawing.Size(32, 19)
		Me.hbk.TabIndex = 132
		Me.hbk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(322, 313)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(65, 12)
		Me.Label9.TabIndex = 140
		Me.Label9.Text = "開口補強筋"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(401, 313)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(70, 20)
		Me.Label8.TabIndex = 144
		Me.Label8.Text = "本数－径"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(358, 339)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(29, 12)
		Me.Label10.TabIndex = 143
		Me.Label10.Text = "縦筋"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'ktk
		'
		Me.ktk.Location = New System.Drawing.Point(439, 336)
		Me.ktk.Name = "ktk"
		Me.ktk.Size = New System.Drawing.Size(32, 19)
		Me.ktk.TabIndex = 142
		Me.ktk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ktn
		'
		Me.ktn.Location = New System.Drawing.Point(401, 336)
		Me.ktn.Name = "ktn"
		Me.ktn.Size = New System.Drawing.Size(32, 19)
		Me.ktn.TabIndex = 141
		Me.ktn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(358, 359)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(29, 12)
		Me.Label11.TabIndex = 147
		Me.Label11.Text = "横筋"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'kyk
		'
		Me.kyk.Location = New System.Drawing.Point(439, 356)
		Me.kyk.Name = "kyk"
		Me.kyk.Size = New System.Drawing.Size(32, 19)
		Me.kyk.TabIndex = 146
		Me.kyk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'kyn
		'
		Me.kyn.Location = New System.Drawing.Point(401, 356)
		Me.kyn.Name = "kyn"
		Me.kyn.Size = New System.Drawing.Size(32, 19)
		Me.kyn.TabIndex = 145
		Me.kyn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(358, 379)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(29, 12)
		Me.Label14.TabIndex = 150
		Me.Label14.Text = "斜筋"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'knk
		'
		Me.knk.Location = New System.Drawing.Point(439, 376)
		Me.knk.Name = "knk"
		Me.knk.Size = New System.Drawing.Size(32, 19)
		Me.knk.TabIndex = 149
		Me.knk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'knn
		'
		Me.knn.Location = New System.Drawing.Point(401, 376)
		Me.knn.Name = "knn"
		Me.knn.Size = New System.Drawing.Size(32, 19)
		Me.knn.TabIndex = 148
		Me.knn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(401, 26)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(67, 12)
		Me.Label16.TabIndex = 153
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
		Me.Copy_fu.Location = New System.Drawing.Point(401, 46)
		Me.Copy_fu.MaxLength = 0
		Me.Copy_fu.Name = "Copy_fu"
		Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
		Me.Copy_fu.TabIndex = 152
		Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label87
		'
		Me.Label87.AutoSize = True
		Me.Label87.BackColor = System.Drawing.SystemColors.Control
		Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label87.Location = New System.Drawing.Point(296, 497)
		Me.Label87.Name = "Label87"
		Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label87.Size = New System.Drawing.Size(53, 12)
		Me.Label87.TabIndex = 242
		Me.Label87.Text = "型枠材料"
		Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Zwak
		'
		Me.Zwak.Location = New System.Drawing.Point(353, 494)
		Me.Zwak.Name = "Zwak"
		Me.Zwak.Size = New System.Drawing.Size(242, 19)
		Me.Zwak.TabIndex = 241
		'
		'Label66
		'
		Me.Label66.AutoSize = True
		Me.Label66.BackColor = System.Drawing.SystemColors.Control
		Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label66.Location = New System.Drawing.Point(281, 472)
		Me.Label66.Name = "Label66"
		Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label66.Size = New System.Drawing.Size(68, 12)
		Me.Label66.TabIndex = 240
		Me.Label66.Text = "ｺﾝｸﾘｰﾄ材料"
		Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Zcon
		'
		Me.Zcon.Location = New System.Drawing.Point(353, 469)
		Me.Zcon.Name = "Zcon"
		Me.Zcon.Size = New System.Drawing.Size(242, 19)
		Me.Zcon.TabIndex = 239
		'
		'ListBox_mas
		'
		Me.ListBox_mas.BackColor = System.Drawing.Color.White
		Me.ListBox_mas.FormattingEnabled = True
		Me.ListBox_mas.ItemHeight = 12
		Me.ListBox_mas.Location = New System.Drawing.Point(726, 14)
		Me.ListBox_mas.Name = "ListBox_mas"
		Me.ListBox_mas.Size = New System.Drawing.Size(208, 532)
		Me.ListBox_mas.TabIndex = 243
		'
		'Kai_n
		'
		Me.Kai_n.Location = New System.Drawing.Point(401, 401)
		Me.Kai_n.Name = "Kai_n"
		Me.Kai_n.Size = New System.Drawing.Size(194, 19)
		Me.Kai_n.TabIndex = 244
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(335, 401)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(51, 12)
		Me.Label4.TabIndex = 245
		Me.Label4.Text = "斜筋か所"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(490, 196)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(30, 12)
		Me.Label12.TabIndex = 246
		Me.Label12.Text = "ピッチ"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(635, 196)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(30, 12)
		Me.Label17.TabIndex = 254
		Me.Label17.Text = "ピッチ"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'yk11
		'
		Me.yk11.Location = New System.Drawing.Point(584, 234)
		Me.yk11.Name = "yk11"
		Me.yk11.Size = New System.Drawing.Size(32, 19)
		Me.yk11.TabIndex = 252
		Me.yk11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'y_p10
		'
		Me.y_p10.Location = New System.Drawing.Point(622, 234)
		Me.y_p10.Name = "y_p10"
		Me.y_p10.Size = New System.Drawing.Size(50, 19)
		Me.y_p10.TabIndex = 253
		Me.y_p10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'yk10
		'
		Me.yk10.Location = New System.Drawing.Point(546, 234)
		Me.yk10.Name = "yk10"
		Me.yk10.Size = New System.Drawing.Size(32, 19)
		Me.yk10.TabIndex = 251
		Me.yk10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(546, 192)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(60, 17)
		Me.Label18.TabIndex = 250
		Me.Label18.Text = "鉄筋径"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tk11
		'
		Me.tk11.Location = New System.Drawing.Point(584, 214)
		Me.tk11.Name = "tk11"
		Me.tk11.Size = New System.Drawing.Size(32, 19)
		Me.tk11.TabIndex = 248
		Me.tk11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		't_p10
		'
		Me.t_p10.Location = New System.Drawing.Point(622, 214)
		Me.t_p10.Name = "t_p10"
		Me.t_p10.Size = New System.Drawing.Size(50, 19)
		Me.t_p10.TabIndex = 249
		Me.t_p10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'tk10
		'
		Me.tk10.Location = New System.Drawing.Point(546, 214)
		Me.tk10.Name = "tk10"
		Me.tk10.Size = New System.Drawing.Size(32, 19)
		Me.tk10.TabIndex = 247
		Me.tk10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.Color.Blue
		Me.Label19.Location = New System.Drawing.Point(546, 158)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(157, 34)
		Me.Label19.TabIndex = 255
		Me.Label19.Text = "ダブル配筋で片面が異なる場合に入力。省略時は両面同じ"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(335, 125)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(41, 12)
		Me.Label20.TabIndex = 257
		Me.Label20.Text = "壁種別"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Combo_syu
		'
		Me.Combo_syu.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.Combo_syu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo_syu.FormattingEnabled = True
		Me.Combo_syu.Location = New System.Drawing.Point(401, 122)
		Me.Combo_syu.Name = "Combo_syu"
		Me.Combo_syu.Size = New System.Drawing.Size(90, 20)
		Me.Combo_syu.TabIndex = 256
		'
		'Form_Wpl_Ele
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(952, 558)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.Combo_syu)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.yk11)
		Me.Controls.Add(Me.y_p10)
		Me.Controls.Add(Me.yk10)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.tk11)
		Me.Controls.Add(Me.t_p10)
		Me.Controls.Add(Me.tk10)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Kai_n)
		Me.Controls.Add(Me.ListBox_mas)
		Me.Controls.Add(Me.Label87)
		Me.Controls.Add(Me.Zwak)
		Me.Controls.Add(Me.Label66)
		Me.Controls.Add(Me.Zcon)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Copy_fu)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.knk)
		Me.Controls.Add(Me.knn)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.kyk)
		Me.Controls.Add(Me.kyn)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.ktk)
		Me.Controls.Add(Me.ktn)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.hbk)
		Me.Controls.Add(Me.hbp)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.yk1)
		Me.Controls.Add(Me.y_p)
		Me.Controls.Add(Me.yk0)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.bfu)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.atu)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.tk1)
		Me.Controls.Add(Me.t_p)
		Me.Controls.Add(Me.tk0)
		Me.Controls.Add(Me.Combo_typ)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.List_no)
		Me.Controls.Add(Me.Label15)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "Form_Wpl_Ele"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "壁リスト"
		Me.ContextMenuStrip3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
