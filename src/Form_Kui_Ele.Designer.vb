<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Kui_Ele
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Kui_Ele))
        Me.List_no = New System.Windows.Forms.ListBox
        Me.Combo_Ktyp = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.bkd = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.bnd = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.akk = New System.Windows.Forms.TextBox
        Me.akn = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.kkl = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.kkt = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.kkk = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.kkh = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.klf = New System.Windows.Forms.TextBox
        Me.kkf = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.kkd = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.kkc = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.hpd = New System.Windows.Forms.TextBox
        Me.hkd = New System.Windows.Forms.TextBox
        Me.hpc = New System.Windows.Forms.TextBox
        Me.hkc = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.hpu = New System.Windows.Forms.TextBox
        Me.hku = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.bkc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bnc = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.bku = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.bnu = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.klu = New System.Windows.Forms.TextBox
        Me.kku = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.bfu = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Copy_fu = New System.Windows.Forms.TextBox
        Me.Pict1 = New System.Windows.Forms.PictureBox
        Me.sfu = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.List_no.Location = New System.Drawing.Point(24, 27)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(247, 556)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 131
        '
        'Combo_Ktyp
        '
        Me.Combo_Ktyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Ktyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Ktyp.FormattingEnabled = True
        Me.Combo_Ktyp.Location = New System.Drawing.Point(540, 31)
        Me.Combo_Ktyp.Name = "Combo_Ktyp"
        Me.Combo_Ktyp.Size = New System.Drawing.Size(126, 20)
        Me.Combo_Ktyp.TabIndex = 142
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(574, 14)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 141
        Me.Label50.Text = "杭種類"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(296, 68)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(370, 515)
        Me.TabControl1.TabIndex = 139
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.bkd)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.bnd)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.akk)
        Me.TabPage1.Controls.Add(Me.akn)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.kkl)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.kkt)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.kkk)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.kkh)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.klf)
        Me.TabPage1.Controls.Add(Me.kkf)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.kkd)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.kkc)
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.TabPage1.Controls.Add(Me.hpd)
        Me.TabPage1.Controls.Add(Me.hkd)
        Me.TabPage1.Controls.Add(Me.hpc)
        Me.TabPage1.Controls.Add(Me.hkc)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.hpu)
        Me.TabPage1.Controls.Add(Me.hku)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.bkc)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.bnc)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.bku)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.bnu)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.klu)
        Me.TabPage1.Controls.Add(Me.kku)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(362, 489)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "杭"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(120, 415)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 237
        Me.Label4.Text = "脚部"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(120, 395)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 236
        Me.Label24.Text = "軸部"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(120, 375)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 235
        Me.Label28.Text = "杭頭"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bkd
        '
        Me.bkd.Location = New System.Drawing.Point(192, 320)
        Me.bkd.Name = "bkd"
        Me.bkd.Size = New System.Drawing.Size(34, 19)
        Me.bkd.TabIndex = 234
        Me.bkd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(118, 323)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 233
        Me.Label21.Text = "脚部"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bnd
        '
        Me.bnd.Location = New System.Drawing.Point(154, 320)
        Me.bnd.Name = "bnd"
        Me.bnd.Size = New System.Drawing.Size(34, 19)
        Me.bnd.TabIndex = 232
        Me.bnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(97, 233)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 12)
        Me.Label30.TabIndex = 231
        Me.Label30.Text = "ｱﾝｶｰ筋"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(161, 213)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 230
        Me.Label22.Text = "径"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(197, 213)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 229
        Me.Label23.Text = "本数"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'akk
        '
        Me.akk.Location = New System.Drawing.Point(154, 230)
        Me.akk.Name = "akk"
        Me.akk.Size = New System.Drawing.Size(34, 19)
        Me.akk.TabIndex = 228
        Me.akk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'akn
        '
        Me.akn.Location = New System.Drawing.Point(196, 230)
        Me.akn.Name = "akn"
        Me.akn.Size = New System.Drawing.Size(34, 19)
        Me.akn.TabIndex = 227
        Me.akn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(238, 167)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 226
        Me.Label20.Text = "鋼管長"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkl
        '
        Me.kkl.Location = New System.Drawing.Point(230, 185)
        Me.kkl.Name = "kkl"
        Me.kkl.Size = New System.Drawing.Size(49, 19)
        Me.kkl.TabIndex = 225
        Me.kkl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(181, 167)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 224
        Me.Label18.Text = "鋼管厚"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkt
        '
        Me.kkt.Location = New System.Drawing.Point(173, 185)
        Me.kkt.Name = "kkt"
        Me.kkt.Size = New System.Drawing.Size(49, 19)
        Me.kkt.TabIndex = 223
        Me.kkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(121, 167)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 222
        Me.Label14.Text = "鋼管径"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkk
        '
        Me.kkk.Location = New System.Drawing.Point(113, 185)
        Me.kkk.Name = "kkk"
        Me.kkk.Size = New System.Drawing.Size(49, 19)
        Me.kkk.TabIndex = 221
        Me.kkk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 220
        Me.Label3.Text = "●杭頭鋼管巻"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(238, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 219
        Me.Label11.Text = "節間隔"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(228, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 216
        Me.Label19.Text = "杭頭範囲"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(118, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 215
        Me.Label10.Text = "羽根径"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkh
        '
        Me.kkh.Location = New System.Drawing.Point(168, 130)
        Me.kkh.Name = "kkh"
        Me.kkh.Size = New System.Drawing.Size(50, 19)
        Me.kkh.TabIndex = 214
        Me.kkh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(118, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 213
        Me.Label9.Text = "節部径"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'klf
        '
        Me.klf.Location = New System.Drawing.Point(285, 105)
        Me.klf.Name = "klf"
        Me.klf.Size = New System.Drawing.Size(52, 19)
        Me.klf.TabIndex = 212
        Me.klf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kkf
        '
        Me.kkf.Location = New System.Drawing.Point(168, 105)
        Me.kkf.Name = "kkf"
        Me.kkf.Size = New System.Drawing.Size(50, 19)
        Me.kkf.TabIndex = 211
        Me.kkf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(118, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 210
        Me.Label17.Text = "脚部径"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkd
        '
        Me.kkd.Location = New System.Drawing.Point(168, 80)
        Me.kkd.Name = "kkd"
        Me.kkd.Size = New System.Drawing.Size(50, 19)
        Me.kkd.TabIndex = 208
        Me.kkd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(118, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 207
        Me.Label16.Text = "軸部径"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kkc
        '
        Me.kkc.Location = New System.Drawing.Point(168, 55)
        Me.kkc.Name = "kkc"
        Me.kkc.Size = New System.Drawing.Size(50, 19)
        Me.kkc.TabIndex = 205
        Me.kkc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(19, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(53, 12)
        Me.Label78.TabIndex = 192
        Me.Label78.Text = "●杭形状"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hpd
        '
        Me.hpd.Location = New System.Drawing.Point(192, 412)
        Me.hpd.Name = "hpd"
        Me.hpd.Size = New System.Drawing.Size(34, 19)
        Me.hpd.TabIndex = 183
        Me.hpd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hkd
        '
        Me.hkd.Location = New System.Drawing.Point(155, 412)
        Me.hkd.Name = "hkd"
        Me.hkd.Size = New System.Drawing.Size(34, 19)
        Me.hkd.TabIndex = 182
        Me.hkd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hpc
        '
        Me.hpc.Location = New System.Drawing.Point(192, 392)
        Me.hpc.Name = "hpc"
        Me.hpc.Size = New System.Drawing.Size(34, 19)
        Me.hpc.TabIndex = 155
        Me.hpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hkc
        '
        Me.hkc.Location = New System.Drawing.Point(155, 392)
        Me.hkc.Name = "hkc"
        Me.hkc.Size = New System.Drawing.Size(34, 19)
        Me.hkc.TabIndex = 154
        Me.hkc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(197, 355)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "ピッチ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 355)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "径"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hpu
        '
        Me.hpu.Location = New System.Drawing.Point(192, 372)
        Me.hpu.Name = "hpu"
        Me.hpu.Size = New System.Drawing.Size(34, 19)
        Me.hpu.TabIndex = 148
        Me.hpu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hku
        '
        Me.hku.Location = New System.Drawing.Point(155, 372)
        Me.hku.Name = "hku"
        Me.hku.Size = New System.Drawing.Size(34, 19)
        Me.hku.TabIndex = 147
        Me.hku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(19, 375)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 12)
        Me.Label29.TabIndex = 144
        Me.Label29.Text = "●現場打HOOP"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bkc
        '
        Me.bkc.Location = New System.Drawing.Point(192, 300)
        Me.bkc.Name = "bkc"
        Me.bkc.Size = New System.Drawing.Size(34, 19)
        Me.bkc.TabIndex = 142
        Me.bkc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 303)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "軸部"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bnc
        '
        Me.bnc.Location = New System.Drawing.Point(154, 300)
        Me.bnc.Name = "bnc"
        Me.bnc.Size = New System.Drawing.Size(34, 19)
        Me.bnc.TabIndex = 140
        Me.bnc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(203, 263)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "径"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(159, 263)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "本数"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bku
        '
        Me.bku.Location = New System.Drawing.Point(192, 280)
        Me.bku.Name = "bku"
        Me.bku.Size = New System.Drawing.Size(34, 19)
        Me.bku.TabIndex = 85
        Me.bku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(118, 283)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "杭頭"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bnu
        '
        Me.bnu.Location = New System.Drawing.Point(154, 280)
        Me.bnu.Name = "bnu"
        Me.bnu.Size = New System.Drawing.Size(34, 19)
        Me.bnu.TabIndex = 83
        Me.bnu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 283)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "●現場打主筋"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "頭部径"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'klu
        '
        Me.klu.Location = New System.Drawing.Point(285, 30)
        Me.klu.Name = "klu"
        Me.klu.Size = New System.Drawing.Size(52, 19)
        Me.klu.TabIndex = 9
        Me.klu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kku
        '
        Me.kku.Location = New System.Drawing.Point(168, 30)
        Me.kku.Name = "kku"
        Me.kku.Size = New System.Drawing.Size(50, 19)
        Me.kku.TabIndex = 7
        Me.kku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 136
        Me.Label15.Text = "    符 号"
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(296, 32)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 138
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(296, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(390, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(392, 32)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 133
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Pict1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict1.Location = New System.Drawing.Point(672, 112)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(205, 452)
        Me.Pict1.TabIndex = 137
        Me.Pict1.TabStop = False
        '
        'sfu
        '
        Me.sfu.AcceptsReturn = True
        Me.sfu.BackColor = System.Drawing.SystemColors.Window
        Me.sfu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sfu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sfu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sfu.Location = New System.Drawing.Point(467, 32)
        Me.sfu.MaxLength = 0
        Me.sfu.Name = "sfu"
        Me.sfu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sfu.Size = New System.Drawing.Size(58, 19)
        Me.sfu.TabIndex = 132
        Me.sfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(467, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 140
        Me.Label12.Text = "作図符号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Form_Kui_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 605)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.Combo_Ktyp)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Copy_fu)
        Me.Controls.Add(Me.Pict1)
        Me.Controls.Add(Me.sfu)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Kui_Ele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "杭リスト"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents List_no As System.Windows.Forms.ListBox
    Friend WithEvents Combo_Ktyp As System.Windows.Forms.ComboBox
    Public WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents hpd As System.Windows.Forms.TextBox
    Friend WithEvents hkd As System.Windows.Forms.TextBox
    Friend WithEvents hpc As System.Windows.Forms.TextBox
    Friend WithEvents hkc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents hpu As System.Windows.Forms.TextBox
    Friend WithEvents hku As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents bkc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bnc As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents bku As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents bnu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents klu As System.Windows.Forms.TextBox
    Friend WithEvents kku As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents bfu As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Copy_fu As System.Windows.Forms.TextBox
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox
    Public WithEvents sfu As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents kkd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents kkc As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents kkl As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents kkt As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents kkk As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents kkh As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents klf As System.Windows.Forms.TextBox
    Friend WithEvents kkf As System.Windows.Forms.TextBox
    Friend WithEvents bkd As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents bnd As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents akk As System.Windows.Forms.TextBox
    Friend WithEvents akn As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
