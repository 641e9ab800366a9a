Partial Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form_Bpl_Ele))
        ContextMenuStrip1 = New ContextMenuStrip(components)
        コピーToolStripMenuItem = New ToolStripMenuItem()
        貼付けToolStripMenuItem = New ToolStripMenuItem()
        ToolStripMenuItem1 = New ToolStripSeparator()
        削除ToolStripMenuItem = New ToolStripMenuItem()
        List_no = New ListBox()
        Label15 = New Label()
        std_h = New TextBox()
        Label30 = New Label()
        Label29 = New Label()
        ap_zai = New TextBox()
        Label4 = New Label()
        ap_by = New TextBox()
        Label20 = New Label()
        ap_bx = New TextBox()
        Label22 = New Label()
        ap_t = New TextBox()
        Label27 = New Label()
        Label28 = New Label()
        Label2 = New Label()
        Label36 = New Label()
        std_nam = New TextBox()
        std_n = New TextBox()
        Label25 = New Label()
        Label26 = New Label()
        rib_n1 = New TextBox()
        rib_zai1 = New TextBox()
        rib_h1 = New TextBox()
        rib_b1 = New TextBox()
        rib_t1 = New TextBox()
        rib_n0 = New TextBox()
        Label24 = New Label()
        rib_zai0 = New TextBox()
        Label17 = New Label()
        rib_h0 = New TextBox()
        Label18 = New Label()
        rib_b0 = New TextBox()
        Label19 = New Label()
        rib_t0 = New TextBox()
        Label21 = New Label()
        Label23 = New Label()
        bpl_moru = New TextBox()
        Label16 = New Label()
        ank_zai = New TextBox()
        Label9 = New Label()
        ank_n = New TextBox()
        Label10 = New Label()
        ank_l = New TextBox()
        Label11 = New Label()
        ank_kei = New TextBox()
        Label12 = New Label()
        Label14 = New Label()
        Label7 = New Label()
        Bpc_atu = New TextBox()
        Label8 = New Label()
        Label6 = New Label()
        bpl_zai = New TextBox()
        Label5 = New Label()
        bpl_by = New TextBox()
        Label3 = New Label()
        Label65 = New Label()
        col_fugou = New TextBox()
        Label60 = New Label()
        ListBox_mas = New ListBox()
        Label13 = New Label()
        Combo_master = New ComboBox()
        bfu = New TextBox()
        Label1 = New Label()
        Copy_fu = New TextBox()
        bzx0 = New TextBox()
        Label64 = New Label()
        bzy0 = New TextBox()
        Label34 = New Label()
        Combo_bpl_syu = New ComboBox()
        bpl_bx = New TextBox()
        Label59 = New Label()
        bpl_t = New TextBox()
        Label57 = New Label()
        Label56 = New Label()
        Label31 = New Label()
        Label32 = New Label()
        Bpc_kom = New TextBox()
        Bpc_te1 = New TextBox()
        Bpc_te2 = New TextBox()
        Bpc_wei = New TextBox()
        Label33 = New Label()
        Label35 = New Label()
        Label37 = New Label()
        Label38 = New Label()
        ContextMenuStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' ContextMenuStrip1
        ' 
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {コピーToolStripMenuItem, 貼付けToolStripMenuItem, ToolStripMenuItem1, 削除ToolStripMenuItem})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New Size(108, 76)
        ' 
        ' コピーToolStripMenuItem
        ' 
        コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        コピーToolStripMenuItem.Size = New Size(107, 22)
        コピーToolStripMenuItem.Text = "コピー"
        ' 
        ' 貼付けToolStripMenuItem
        ' 
        貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        貼付けToolStripMenuItem.Size = New Size(107, 22)
        貼付けToolStripMenuItem.Text = "貼付け"
        ' 
        ' ToolStripMenuItem1
        ' 
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.Size = New Size(104, 6)
        ' 
        ' 削除ToolStripMenuItem
        ' 
        削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        削除ToolStripMenuItem.Size = New Size(107, 22)
        削除ToolStripMenuItem.Text = "削除"
        ' 
        ' List_no
        ' 
        List_no.BackColor = SystemColors.Window
        List_no.Cursor = Cursors.Default
        List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        List_no.ForeColor = SystemColors.WindowText
        List_no.ItemHeight = 12
        List_no.Location = New Point(12, 39)
        List_no.Name = "List_no"
        List_no.RightToLeft = RightToLeft.No
        List_no.Size = New Size(314, 580)
        List_no.Sorted = True
        List_no.TabIndex = 128
        ' 
        ' Label15
        ' 
        Label15.BackColor = SystemColors.Control
        Label15.Cursor = Cursors.Default
        Label15.ForeColor = SystemColors.ControlText
        Label15.Location = New Point(12, 23)
        Label15.Name = "Label15"
        Label15.RightToLeft = RightToLeft.No
        Label15.Size = New Size(193, 17)
        Label15.TabIndex = 129
        Label15.Text = "    符 号"
        ' 
        ' std_h
        ' 
        std_h.Location = New Point(680, 560)
        std_h.Name = "std_h"
        std_h.Size = New Size(50, 19)
        std_h.TabIndex = 387
        std_h.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label30
        ' 
        Label30.Location = New Point(689, 534)
        Label30.Name = "Label30"
        Label30.Size = New Size(41, 23)
        Label30.TabIndex = 386
        Label30.Text = "高さ"
        Label30.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label29
        ' 
        Label29.ForeColor = Color.Blue
        Label29.Location = New Point(680, 409)
        Label29.Name = "Label29"
        Label29.Size = New Size(131, 42)
        Label29.TabIndex = 385
        Label29.Text = "ｱﾝｶｰﾎﾞﾙﾄ 1本あたり　ﾎﾞﾙﾄに込みの場合もある"
        Label29.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' ap_zai
        ' 
        ap_zai.Location = New Point(601, 432)
        ap_zai.Name = "ap_zai"
        ap_zai.Size = New Size(73, 19)
        ap_zai.TabIndex = 383
        ap_zai.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label4
        ' 
        Label4.Location = New Point(621, 406)
        Label4.Name = "Label4"
        Label4.Size = New Size(36, 23)
        Label4.TabIndex = 384
        Label4.Text = "材種"
        Label4.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' ap_by
        ' 
        ap_by.Location = New Point(543, 432)
        ap_by.Name = "ap_by"
        ap_by.Size = New Size(52, 19)
        ap_by.TabIndex = 381
        ap_by.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label20
        ' 
        Label20.Location = New Point(553, 406)
        Label20.Name = "Label20"
        Label20.Size = New Size(36, 23)
        Label20.TabIndex = 382
        Label20.Text = "By"
        Label20.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' ap_bx
        ' 
        ap_bx.Location = New Point(491, 432)
        ap_bx.Name = "ap_bx"
        ap_bx.Size = New Size(52, 19)
        ap_bx.TabIndex = 377
        ap_bx.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label22
        ' 
        Label22.Location = New Point(375, 432)
        Label22.Name = "Label22"
        Label22.Size = New Size(69, 15)
        Label22.TabIndex = 376
        Label22.Text = "ｱﾝｶｰPL"
        Label22.TextAlign = ContentAlignment.BottomRight
        ' 
        ' ap_t
        ' 
        ap_t.Location = New Point(450, 432)
        ap_t.Name = "ap_t"
        ap_t.Size = New Size(39, 19)
        ap_t.TabIndex = 379
        ap_t.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label27
        ' 
        Label27.Location = New Point(454, 406)
        Label27.Name = "Label27"
        Label27.Size = New Size(41, 23)
        Label27.TabIndex = 378
        Label27.Text = "PL厚"
        Label27.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label28
        ' 
        Label28.Location = New Point(501, 406)
        Label28.Name = "Label28"
        Label28.Size = New Size(36, 23)
        Label28.TabIndex = 380
        Label28.Text = "Bx"
        Label28.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label2
        ' 
        Label2.BackColor = Color.Transparent
        Label2.BorderStyle = BorderStyle.Fixed3D
        Label2.Location = New Point(378, 281)
        Label2.Name = "Label2"
        Label2.Size = New Size(466, 2)
        Label2.TabIndex = 375
        ' 
        ' Label36
        ' 
        Label36.BackColor = Color.Transparent
        Label36.BorderStyle = BorderStyle.Fixed3D
        Label36.Location = New Point(378, 188)
        Label36.Name = "Label36"
        Label36.Size = New Size(466, 2)
        Label36.TabIndex = 374
        ' 
        ' std_nam
        ' 
        std_nam.Location = New Point(450, 560)
        std_nam.Name = "std_nam"
        std_nam.Size = New Size(224, 19)
        std_nam.TabIndex = 370
        ' 
        ' std_n
        ' 
        std_n.Location = New Point(736, 560)
        std_n.Name = "std_n"
        std_n.Size = New Size(39, 19)
        std_n.TabIndex = 373
        std_n.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label25
        ' 
        Label25.Location = New Point(340, 557)
        Label25.Name = "Label25"
        Label25.Size = New Size(104, 19)
        Label25.TabIndex = 371
        Label25.Text = "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
        Label25.TextAlign = ContentAlignment.BottomRight
        ' 
        ' Label26
        ' 
        Label26.Location = New Point(734, 534)
        Label26.Name = "Label26"
        Label26.Size = New Size(55, 23)
        Label26.TabIndex = 372
        Label26.Text = "総本数"
        Label26.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' rib_n1
        ' 
        rib_n1.Location = New Point(680, 512)
        rib_n1.Name = "rib_n1"
        rib_n1.Size = New Size(50, 19)
        rib_n1.TabIndex = 369
        rib_n1.TextAlign = HorizontalAlignment.Center
        ' 
        ' rib_zai1
        ' 
        rib_zai1.Location = New Point(601, 512)
        rib_zai1.Name = "rib_zai1"
        rib_zai1.Size = New Size(73, 19)
        rib_zai1.TabIndex = 368
        rib_zai1.TextAlign = HorizontalAlignment.Center
        ' 
        ' rib_h1
        ' 
        rib_h1.Location = New Point(543, 512)
        rib_h1.Name = "rib_h1"
        rib_h1.Size = New Size(52, 19)
        rib_h1.TabIndex = 367
        rib_h1.TextAlign = HorizontalAlignment.Center
        ' 
        ' rib_b1
        ' 
        rib_b1.Location = New Point(491, 512)
        rib_b1.Name = "rib_b1"
        rib_b1.Size = New Size(52, 19)
        rib_b1.TabIndex = 365
        rib_b1.TextAlign = HorizontalAlignment.Center
        ' 
        ' rib_t1
        ' 
        rib_t1.Location = New Point(450, 512)
        rib_t1.Name = "rib_t1"
        rib_t1.Size = New Size(39, 19)
        rib_t1.TabIndex = 366
        rib_t1.TextAlign = HorizontalAlignment.Center
        ' 
        ' rib_n0
        ' 
        rib_n0.Location = New Point(680, 492)
        rib_n0.Name = "rib_n0"
        rib_n0.Size = New Size(50, 19)
        rib_n0.TabIndex = 364
        rib_n0.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label24
        ' 
        Label24.Location = New Point(689, 466)
        Label24.Name = "Label24"
        Label24.Size = New Size(41, 23)
        Label24.TabIndex = 363
        Label24.Text = "枚数"
        Label24.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' rib_zai0
        ' 
        rib_zai0.Location = New Point(601, 493)
        rib_zai0.Name = "rib_zai0"
        rib_zai0.Size = New Size(73, 19)
        rib_zai0.TabIndex = 361
        rib_zai0.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label17
        ' 
        Label17.Location = New Point(621, 467)
        Label17.Name = "Label17"
        Label17.Size = New Size(36, 23)
        Label17.TabIndex = 362
        Label17.Text = "材種"
        Label17.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' rib_h0
        ' 
        rib_h0.Location = New Point(543, 493)
        rib_h0.Name = "rib_h0"
        rib_h0.Size = New Size(52, 19)
        rib_h0.TabIndex = 359
        rib_h0.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label18
        ' 
        Label18.Location = New Point(553, 467)
        Label18.Name = "Label18"
        Label18.Size = New Size(36, 23)
        Label18.TabIndex = 360
        Label18.Text = "高"
        Label18.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' rib_b0
        ' 
        rib_b0.Location = New Point(491, 493)
        rib_b0.Name = "rib_b0"
        rib_b0.Size = New Size(52, 19)
        rib_b0.TabIndex = 355
        rib_b0.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label19
        ' 
        Label19.Location = New Point(386, 493)
        Label19.Name = "Label19"
        Label19.Size = New Size(58, 15)
        Label19.TabIndex = 354
        Label19.Text = "Rib PL"
        Label19.TextAlign = ContentAlignment.BottomRight
        ' 
        ' rib_t0
        ' 
        rib_t0.Location = New Point(450, 493)
        rib_t0.Name = "rib_t0"
        rib_t0.Size = New Size(39, 19)
        rib_t0.TabIndex = 357
        rib_t0.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label21
        ' 
        Label21.Location = New Point(454, 467)
        Label21.Name = "Label21"
        Label21.Size = New Size(41, 23)
        Label21.TabIndex = 356
        Label21.Text = "PL厚"
        Label21.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label23
        ' 
        Label23.Location = New Point(501, 467)
        Label23.Name = "Label23"
        Label23.Size = New Size(36, 23)
        Label23.TabIndex = 358
        Label23.Text = "幅"
        Label23.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' bpl_moru
        ' 
        bpl_moru.Location = New Point(450, 598)
        bpl_moru.Name = "bpl_moru"
        bpl_moru.Size = New Size(224, 19)
        bpl_moru.TabIndex = 352
        ' 
        ' Label16
        ' 
        Label16.Location = New Point(340, 595)
        Label16.Name = "Label16"
        Label16.Size = New Size(104, 19)
        Label16.TabIndex = 353
        Label16.Text = "BPL下均しﾓﾙﾀﾙ"
        Label16.TextAlign = ContentAlignment.BottomRight
        ' 
        ' ank_zai
        ' 
        ank_zai.Location = New Point(601, 384)
        ank_zai.Name = "ank_zai"
        ank_zai.Size = New Size(73, 19)
        ank_zai.TabIndex = 350
        ank_zai.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label9
        ' 
        Label9.Location = New Point(621, 358)
        Label9.Name = "Label9"
        Label9.Size = New Size(36, 23)
        Label9.TabIndex = 351
        Label9.Text = "材種"
        Label9.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' ank_n
        ' 
        ank_n.Location = New Point(543, 384)
        ank_n.Name = "ank_n"
        ank_n.Size = New Size(52, 19)
        ank_n.TabIndex = 348
        ank_n.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label10
        ' 
        Label10.Location = New Point(553, 358)
        Label10.Name = "Label10"
        Label10.Size = New Size(36, 23)
        Label10.TabIndex = 349
        Label10.Text = "本数"
        Label10.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' ank_l
        ' 
        ank_l.Location = New Point(491, 384)
        ank_l.Name = "ank_l"
        ank_l.Size = New Size(52, 19)
        ank_l.TabIndex = 344
        ank_l.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label11
        ' 
        Label11.Location = New Point(375, 384)
        Label11.Name = "Label11"
        Label11.Size = New Size(69, 15)
        Label11.TabIndex = 343
        Label11.Text = "ｱﾝｶｰﾎﾞﾙﾄ"
        Label11.TextAlign = ContentAlignment.BottomRight
        ' 
        ' ank_kei
        ' 
        ank_kei.Location = New Point(450, 384)
        ank_kei.Name = "ank_kei"
        ank_kei.Size = New Size(39, 19)
        ank_kei.TabIndex = 346
        ank_kei.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label12
        ' 
        Label12.Location = New Point(448, 358)
        Label12.Name = "Label12"
        Label12.Size = New Size(41, 23)
        Label12.TabIndex = 345
        Label12.Text = "径"
        Label12.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label14
        ' 
        Label14.Location = New Point(501, 358)
        Label14.Name = "Label14"
        Label14.Size = New Size(36, 23)
        Label14.TabIndex = 347
        Label14.Text = "長さ"
        Label14.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label7
        ' 
        Label7.Location = New Point(497, 240)
        Label7.Name = "Label7"
        Label7.Size = New Size(58, 15)
        Label7.TabIndex = 340
        Label7.Text = "重量(kg)"
        Label7.TextAlign = ContentAlignment.BottomRight
        ' 
        ' Bpc_atu
        ' 
        Bpc_atu.Location = New Point(450, 258)
        Bpc_atu.Name = "Bpc_atu"
        Bpc_atu.Size = New Size(48, 19)
        Bpc_atu.TabIndex = 342
        Bpc_atu.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label8
        ' 
        Label8.ForeColor = Color.Blue
        Label8.Location = New Point(568, 256)
        Label8.Name = "Label8"
        Label8.Size = New Size(234, 23)
        Label8.TabIndex = 341
        Label8.Text = "母材長さを減じる場合は厚を入力"
        Label8.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label6
        ' 
        Label6.Location = New Point(386, 192)
        Label6.Name = "Label6"
        Label6.Size = New Size(68, 19)
        Label6.TabIndex = 339
        Label6.Text = "● 既製品"
        Label6.TextAlign = ContentAlignment.BottomLeft
        ' 
        ' bpl_zai
        ' 
        bpl_zai.Location = New Point(601, 324)
        bpl_zai.Name = "bpl_zai"
        bpl_zai.Size = New Size(73, 19)
        bpl_zai.TabIndex = 336
        bpl_zai.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label5
        ' 
        Label5.Location = New Point(621, 298)
        Label5.Name = "Label5"
        Label5.Size = New Size(36, 23)
        Label5.TabIndex = 337
        Label5.Text = "材種"
        Label5.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' bpl_by
        ' 
        bpl_by.Location = New Point(543, 324)
        bpl_by.Name = "bpl_by"
        bpl_by.Size = New Size(52, 19)
        bpl_by.TabIndex = 334
        bpl_by.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label3
        ' 
        Label3.Location = New Point(553, 298)
        Label3.Name = "Label3"
        Label3.Size = New Size(36, 23)
        Label3.TabIndex = 335
        Label3.Text = "By"
        Label3.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label65
        ' 
        Label65.BackColor = SystemColors.Control
        Label65.Cursor = Cursors.Default
        Label65.ForeColor = SystemColors.ControlText
        Label65.Location = New Point(373, 72)
        Label65.Name = "Label65"
        Label65.RightToLeft = RightToLeft.No
        Label65.Size = New Size(55, 18)
        Label65.TabIndex = 322
        Label65.Text = "母材符号"
        Label65.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' col_fugou
        ' 
        col_fugou.AcceptsReturn = True
        col_fugou.BackColor = SystemColors.Window
        col_fugou.Cursor = Cursors.IBeam
        col_fugou.ForeColor = SystemColors.WindowText
        col_fugou.ImeMode = ImeMode.Disable
        col_fugou.Location = New Point(434, 72)
        col_fugou.MaxLength = 0
        col_fugou.Name = "col_fugou"
        col_fugou.RightToLeft = RightToLeft.No
        col_fugou.Size = New Size(73, 19)
        col_fugou.TabIndex = 321
        col_fugou.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label60
        ' 
        Label60.Location = New Point(359, 147)
        Label60.Name = "Label60"
        Label60.Size = New Size(69, 23)
        Label60.TabIndex = 333
        Label60.Text = "BPL種類"
        Label60.TextAlign = ContentAlignment.BottomRight
        ' 
        ' ListBox_mas
        ' 
        ListBox_mas.FormattingEnabled = True
        ListBox_mas.ItemHeight = 12
        ListBox_mas.Location = New Point(888, 38)
        ListBox_mas.Name = "ListBox_mas"
        ListBox_mas.Size = New Size(206, 556)
        ListBox_mas.TabIndex = 320
        ' 
        ' Label13
        ' 
        Label13.BackColor = Color.FromArgb(CByte(128), CByte(255), CByte(255))
        Label13.BorderStyle = BorderStyle.Fixed3D
        Label13.Cursor = Cursors.Default
        Label13.ForeColor = SystemColors.WindowText
        Label13.Location = New Point(370, 9)
        Label13.Name = "Label13"
        Label13.RightToLeft = RightToLeft.No
        Label13.Size = New Size(65, 18)
        Label13.TabIndex = 317
        Label13.Text = "符号"
        Label13.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Combo_master
        ' 
        Combo_master.AutoCompleteSource = AutoCompleteSource.ListItems
        Combo_master.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_master.FormattingEnabled = True
        Combo_master.Location = New Point(888, 12)
        Combo_master.Name = "Combo_master"
        Combo_master.Size = New Size(206, 20)
        Combo_master.TabIndex = 319
        ' 
        ' bfu
        ' 
        bfu.Location = New Point(370, 30)
        bfu.Name = "bfu"
        bfu.Size = New Size(65, 19)
        bfu.TabIndex = 318
        bfu.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label1
        ' 
        Label1.BackColor = SystemColors.Control
        Label1.Cursor = Cursors.Default
        Label1.ForeColor = SystemColors.ControlText
        Label1.Location = New Point(444, 7)
        Label1.Name = "Label1"
        Label1.RightToLeft = RightToLeft.No
        Label1.Size = New Size(70, 17)
        Label1.TabIndex = 316
        Label1.Text = "Copy元符号"
        Label1.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Copy_fu
        ' 
        Copy_fu.AcceptsReturn = True
        Copy_fu.BackColor = SystemColors.Window
        Copy_fu.Cursor = Cursors.IBeam
        Copy_fu.ForeColor = SystemColors.WindowText
        Copy_fu.ImeMode = ImeMode.Disable
        Copy_fu.Location = New Point(450, 29)
        Copy_fu.MaxLength = 0
        Copy_fu.Name = "Copy_fu"
        Copy_fu.RightToLeft = RightToLeft.No
        Copy_fu.Size = New Size(57, 19)
        Copy_fu.TabIndex = 315
        Copy_fu.TextAlign = HorizontalAlignment.Center
        ' 
        ' bzx0
        ' 
        bzx0.BackColor = SystemColors.Control
        bzx0.Location = New Point(434, 101)
        bzx0.Name = "bzx0"
        bzx0.Size = New Size(200, 19)
        bzx0.TabIndex = 323
        ' 
        ' Label64
        ' 
        Label64.Location = New Point(364, 105)
        Label64.Name = "Label64"
        Label64.Size = New Size(58, 15)
        Label64.TabIndex = 324
        Label64.Text = "母材(X)"
        Label64.TextAlign = ContentAlignment.BottomRight
        ' 
        ' bzy0
        ' 
        bzy0.BackColor = SystemColors.Control
        bzy0.Location = New Point(434, 120)
        bzy0.Name = "bzy0"
        bzy0.Size = New Size(200, 19)
        bzy0.TabIndex = 331
        ' 
        ' Label34
        ' 
        Label34.Location = New Point(364, 124)
        Label34.Name = "Label34"
        Label34.Size = New Size(58, 15)
        Label34.TabIndex = 332
        Label34.Text = "母材(Y)"
        Label34.TextAlign = ContentAlignment.BottomRight
        ' 
        ' Combo_bpl_syu
        ' 
        Combo_bpl_syu.AutoCompleteSource = AutoCompleteSource.ListItems
        Combo_bpl_syu.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_bpl_syu.FormattingEnabled = True
        Combo_bpl_syu.Location = New Point(434, 154)
        Combo_bpl_syu.Name = "Combo_bpl_syu"
        Combo_bpl_syu.Size = New Size(130, 20)
        Combo_bpl_syu.TabIndex = 325
        ' 
        ' bpl_bx
        ' 
        bpl_bx.Location = New Point(491, 324)
        bpl_bx.Name = "bpl_bx"
        bpl_bx.Size = New Size(52, 19)
        bpl_bx.TabIndex = 327
        bpl_bx.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label59
        ' 
        Label59.Location = New Point(386, 324)
        Label59.Name = "Label59"
        Label59.Size = New Size(58, 15)
        Label59.TabIndex = 326
        Label59.Text = "BPLｻｲｽﾞ"
        Label59.TextAlign = ContentAlignment.BottomRight
        ' 
        ' bpl_t
        ' 
        bpl_t.Location = New Point(450, 324)
        bpl_t.Name = "bpl_t"
        bpl_t.Size = New Size(39, 19)
        bpl_t.TabIndex = 329
        bpl_t.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label57
        ' 
        Label57.Location = New Point(454, 298)
        Label57.Name = "Label57"
        Label57.Size = New Size(41, 23)
        Label57.TabIndex = 328
        Label57.Text = "PL厚"
        Label57.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label56
        ' 
        Label56.Location = New Point(501, 298)
        Label56.Name = "Label56"
        Label56.Size = New Size(36, 23)
        Label56.TabIndex = 330
        Label56.Text = "Bx"
        Label56.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label31
        ' 
        Label31.Location = New Point(386, 283)
        Label31.Name = "Label31"
        Label31.Size = New Size(68, 19)
        Label31.TabIndex = 388
        Label31.Text = "● 在来"
        Label31.TextAlign = ContentAlignment.BottomLeft
        ' 
        ' Label32
        ' 
        Label32.Location = New Point(454, 196)
        Label32.Name = "Label32"
        Label32.Size = New Size(108, 15)
        Label32.TabIndex = 389
        Label32.Text = "項目"
        Label32.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Bpc_kom
        ' 
        Bpc_kom.Location = New Point(450, 214)
        Bpc_kom.Name = "Bpc_kom"
        Bpc_kom.Size = New Size(114, 19)
        Bpc_kom.TabIndex = 390
        ' 
        ' Bpc_te1
        ' 
        Bpc_te1.Location = New Point(570, 214)
        Bpc_te1.Name = "Bpc_te1"
        Bpc_te1.Size = New Size(97, 19)
        Bpc_te1.TabIndex = 391
        ' 
        ' Bpc_te2
        ' 
        Bpc_te2.Location = New Point(667, 214)
        Bpc_te2.Name = "Bpc_te2"
        Bpc_te2.Size = New Size(97, 19)
        Bpc_te2.TabIndex = 392
        ' 
        ' Bpc_wei
        ' 
        Bpc_wei.Location = New Point(499, 258)
        Bpc_wei.Name = "Bpc_wei"
        Bpc_wei.Size = New Size(54, 19)
        Bpc_wei.TabIndex = 393
        Bpc_wei.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label33
        ' 
        Label33.Location = New Point(574, 196)
        Label33.Name = "Label33"
        Label33.Size = New Size(87, 15)
        Label33.TabIndex = 394
        Label33.Text = "適用(1)"
        Label33.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label35
        ' 
        Label35.Location = New Point(667, 196)
        Label35.Name = "Label35"
        Label35.Size = New Size(87, 15)
        Label35.TabIndex = 395
        Label35.Text = "適用(2)"
        Label35.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label37
        ' 
        Label37.Location = New Point(448, 240)
        Label37.Name = "Label37"
        Label37.Size = New Size(50, 15)
        Label37.TabIndex = 396
        Label37.Text = "厚"
        Label37.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' Label38
        ' 
        Label38.ForeColor = Color.Blue
        Label38.Location = New Point(570, 236)
        Label38.Name = "Label38"
        Label38.Size = New Size(312, 23)
        Label38.TabIndex = 397
        Label38.Text = "ｱﾝｶｰﾌﾚｰﾑ高さで分ける場合は、適用欄で区分のこと"
        Label38.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Form_Bpl_Ele
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1106, 632)
        Controls.Add(Label38)
        Controls.Add(Label37)
        Controls.Add(Label35)
        Controls.Add(Label33)
        Controls.Add(Bpc_wei)
        Controls.Add(Bpc_te2)
        Controls.Add(Bpc_te1)
        Controls.Add(Bpc_kom)
        Controls.Add(Label32)
        Controls.Add(Label31)
        Controls.Add(std_h)
        Controls.Add(Label30)
        Controls.Add(Label29)
        Controls.Add(ap_zai)
        Controls.Add(Label4)
        Controls.Add(ap_by)
        Controls.Add(Label20)
        Controls.Add(ap_bx)
        Controls.Add(Label22)
        Controls.Add(ap_t)
        Controls.Add(Label27)
        Controls.Add(Label28)
        Controls.Add(Label2)
        Controls.Add(Label36)
        Controls.Add(std_nam)
        Controls.Add(std_n)
        Controls.Add(Label25)
        Controls.Add(Label26)
        Controls.Add(rib_n1)
        Controls.Add(rib_zai1)
        Controls.Add(rib_h1)
        Controls.Add(rib_b1)
        Controls.Add(rib_t1)
        Controls.Add(rib_n0)
        Controls.Add(Label24)
        Controls.Add(rib_zai0)
        Controls.Add(Label17)
        Controls.Add(rib_h0)
        Controls.Add(Label18)
        Controls.Add(rib_b0)
        Controls.Add(Label19)
        Controls.Add(rib_t0)
        Controls.Add(Label21)
        Controls.Add(Label23)
        Controls.Add(bpl_moru)
        Controls.Add(Label16)
        Controls.Add(ank_zai)
        Controls.Add(Label9)
        Controls.Add(ank_n)
        Controls.Add(Label10)
        Controls.Add(ank_l)
        Controls.Add(Label11)
        Controls.Add(ank_kei)
        Controls.Add(Label12)
        Controls.Add(Label14)
        Controls.Add(Label7)
        Controls.Add(Bpc_atu)
        Controls.Add(Label8)
        Controls.Add(Label6)
        Controls.Add(bpl_zai)
        Controls.Add(Label5)
        Controls.Add(bpl_by)
        Controls.Add(Label3)
        Controls.Add(Label65)
        Controls.Add(col_fugou)
        Controls.Add(Label60)
        Controls.Add(ListBox_mas)
        Controls.Add(Label13)
        Controls.Add(Combo_master)
        Controls.Add(bfu)
        Controls.Add(Label1)
        Controls.Add(Copy_fu)
        Controls.Add(bzx0)
        Controls.Add(Label64)
        Controls.Add(bzy0)
        Controls.Add(Label34)
        Controls.Add(Combo_bpl_syu)
        Controls.Add(bpl_bx)
        Controls.Add(Label59)
        Controls.Add(bpl_t)
        Controls.Add(Label57)
        Controls.Add(Label56)
        Controls.Add(List_no)
        Controls.Add(Label15)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "Form_Bpl_Ele"
        Text = "柱脚定義"
        ContextMenuStrip1.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
