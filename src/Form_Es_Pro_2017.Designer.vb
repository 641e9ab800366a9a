Partial Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Es_Pro_2017))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.建物概要ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.層編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ﾌﾚｰﾑ編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.数値まるめロスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ｺﾝｸﾘｰﾄ材料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄筋材料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄骨材料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ＲＣ部材条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄骨部材条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.基礎リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.柱リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.梁リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.梁増打ちリストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.スラブリストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.床下地業ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.床組ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.壁リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.壁ｽﾘｯﾄToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.壁組ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.鉄骨継手ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.柱脚リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.型枠リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.建物DBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.建物DB配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.建物DB部材編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.建物DB座標編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RC積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.手計算RCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.個別RC基礎ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別RC柱ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別RC梁ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別RCｽﾗﾌﾞToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別RC壁ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.鉄骨積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.手計算SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.個別S柱ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別S梁ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.建具リストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.外装積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.内装積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.建具積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.外構積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.解体積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.その他積算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.複合仕上参照ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.演算処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.工事区分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.工事種目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.部位名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.仕上部位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.躯体部位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.代表単位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.項目名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.コンクリート材料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.土工ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.地業ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄筋ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄筋材種ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄筋項目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ｺﾝｸﾘｰﾄToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.型枠ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.鉄骨ﾏｽﾀｰToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鉄骨材種ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鋼種ﾏｽﾀｰToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.鋼材ﾏｽﾀｰToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チェックシートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新営工事ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.改修工事ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーティリィToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーザー情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.管理者ﾒﾆｭｰToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog_Data_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog_Work_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog_Master_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog_Dxf_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.run_Label_Top = New System.Windows.Forms.Label()
        Me.user_Label_Top = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_Work_Dir = New System.Windows.Forms.Button()
        Me.Label_Work_Dir = New System.Windows.Forms.Label()
        Me.Label_Data_Dir = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New Bukken_DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_PC = New System.Windows.Forms.TextBox()
        Me.Label_PC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.user_Label = New System.Windows.Forms.Label()
        Me.run_Label = New System.Windows.Forms.Label()
        Me.userID = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.koteihensuu_Area_Check = New System.Windows.Forms.CheckBox()
        Me.screen_BuildDB_Check = New System.Windows.Forms.CheckBox()
        Me.screen_Output_Check = New System.Windows.Forms.CheckBox()
        Me.screen_Input_Check = New System.Windows.Forms.CheckBox()
        Me.Combo_Add_Koumoku = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_Common_Dir = New System.Windows.Forms.Button()
        Me.Label_Common_Dir = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_textEditer = New System.Windows.Forms.Label()
        Me.Button_textEditer = New System.Windows.Forms.Button()
        Me.Dxf_mk = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo_Dxf_typ = New System.Windows.Forms.ComboBox()
        Me.Button_Master_Dir = New System.Windows.Forms.Button()
        Me.Label_Dxf_dir = New System.Windows.Forms.Label()
        Me.Label_Master_Dir = New System.Windows.Forms.Label()
        Me.Button_Dxf_Dir = New System.Windows.Forms.Button()
        Me.OpenFileDialog_textEditer = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog_Common_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem5, Me.ToolStripMenuItem14, Me.建物DBToolStripMenuItem, Me.RC積算ToolStripMenuItem, Me.鉄骨積算ToolStripMenuItem, Me.ToolStripMenuItem4, Me.演算処理ToolStripMenuItem, Me.ToolStripMenuItem24, Me.チェックシートToolStripMenuItem, Me.ユーティリィToolStripMenuItem, Me.管理者ﾒﾆｭｰToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1213, 24)
        Me.MenuStrip1.TabIndex = 148
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.建物概要ToolStripMenuItem, Me.ToolStripMenuItem28, Me.層編集ToolStripMenuItem, Me.ﾌﾚｰﾑ編集ToolStripMenuItem, Me.ToolStripMenuItem16})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(69, 20)
        Me.ToolStripMenuItem13.Text = "建物データ"
        '
        '建物概要ToolStripMenuItem
        '
        Me.建物概要ToolStripMenuItem.Name = "建物概要ToolStripMenuItem"
        Me.建物概要ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.建物概要ToolStripMenuItem.Text = "建物概要"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(119, 6)
        '
        '層編集ToolStripMenuItem
        '
        Me.層編集ToolStripMenuItem.Name = "層編集ToolStripMenuItem"
        Me.層編集ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.層編集ToolStripMenuItem.Text = "層編集"
        '
        'ﾌﾚｰﾑ編集ToolStripMenuItem
        '
        Me.ﾌﾚｰﾑ編集ToolStripMenuItem.Name = "ﾌﾚｰﾑ編集ToolStripMenuItem"
        Me.ﾌﾚｰﾑ編集ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ﾌﾚｰﾑ編集ToolStripMenuItem.Text = "ﾌﾚｰﾑ編集"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(119, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数値まるめロスToolStripMenuItem, Me.ToolStripMenuItem6, Me.ｺﾝｸﾘｰﾄ材料ToolStripMenuItem, Me.鉄筋材料ToolStripMenuItem, Me.鉄骨材料ToolStripMenuItem, Me.ToolStripMenuItem8, Me.ＲＣ部材条件ToolStripMenuItem, Me.鉄骨部材条件ToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripMenuItem5.Text = "計算条件"
        '
        '数値まるめロスToolStripMenuItem
        '
        Me.数値まるめロスToolStripMenuItem.Name = "数値まるめロスToolStripMenuItem"
        Me.数値まるめロスToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.数値まるめロスToolStripMenuItem.Text = "数値まるめ・ロス"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(147, 6)
        '
        'ｺﾝｸﾘｰﾄ材料ToolStripMenuItem
        '
        Me.ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Name = "ｺﾝｸﾘｰﾄ材料ToolStripMenuItem"
        Me.ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Text = "ｺﾝｸﾘｰﾄ配置"
        '
        '鉄筋材料ToolStripMenuItem
        '
        Me.鉄筋材料ToolStripMenuItem.Name = "鉄筋材料ToolStripMenuItem"
        Me.鉄筋材料ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.鉄筋材料ToolStripMenuItem.Text = "鉄筋配置"
        '
        '鉄骨材料ToolStripMenuItem
        '
        Me.鉄骨材料ToolStripMenuItem.Name = "鉄骨材料ToolStripMenuItem"
        Me.鉄骨材料ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.鉄骨材料ToolStripMenuItem.Text = "鉄骨配置"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(147, 6)
        '
        'ＲＣ部材条件ToolStripMenuItem
        '
        Me.ＲＣ部材条件ToolStripMenuItem.Name = "ＲＣ部材条件ToolStripMenuItem"
        Me.ＲＣ部材条件ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ＲＣ部材条件ToolStripMenuItem.Text = "ＲＣ部材条件"
        '
        '鉄骨部材条件ToolStripMenuItem
        '
        Me.鉄骨部材条件ToolStripMenuItem.Name = "鉄骨部材条件ToolStripMenuItem"
        Me.鉄骨部材条件ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.鉄骨部材条件ToolStripMenuItem.Text = "鉄骨部材条件"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.基礎リストToolStripMenuItem, Me.ToolStripMenuItem21, Me.柱リストToolStripMenuItem, Me.ToolStripMenuItem25, Me.梁リストToolStripMenuItem, Me.梁増打ちリストToolStripMenuItem, Me.ToolStripMenuItem2, Me.スラブリストToolStripMenuItem, Me.床下地業ToolStripMenuItem, Me.床組ToolStripMenuItem, Me.ToolStripMenuItem20, Me.壁リストToolStripMenuItem, Me.壁ｽﾘｯﾄToolStripMenuItem, Me.壁組ToolStripMenuItem, Me.ToolStripMenuItem23, Me.鉄骨継手ToolStripMenuItem, Me.柱脚リストToolStripMenuItem, Me.ToolStripMenuItem18, Me.型枠リストToolStripMenuItem})
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(92, 20)
        Me.ToolStripMenuItem14.Text = "躯体部材リスト"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(162, 22)
        Me.ToolStripMenuItem22.Text = "杭リスト"
        '
        '基礎リストToolStripMenuItem
        '
        Me.基礎リストToolStripMenuItem.Name = "基礎リストToolStripMenuItem"
        Me.基礎リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.基礎リストToolStripMenuItem.Text = "基礎リスト"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(159, 6)
        '
        '柱リストToolStripMenuItem
        '
        Me.柱リストToolStripMenuItem.Name = "柱リストToolStripMenuItem"
        Me.柱リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.柱リストToolStripMenuItem.Text = "柱ﾘｽﾄ"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(159, 6)
        '
        '梁リストToolStripMenuItem
        '
        Me.梁リストToolStripMenuItem.Name = "梁リストToolStripMenuItem"
        Me.梁リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.梁リストToolStripMenuItem.Text = "梁リスト"
        '
        '梁増打ちリストToolStripMenuItem
        '
        Me.梁増打ちリストToolStripMenuItem.Name = "梁増打ちリストToolStripMenuItem"
        Me.梁増打ちリストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.梁増打ちリストToolStripMenuItem.Text = "梁増打ち"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(159, 6)
        '
        'スラブリストToolStripMenuItem
        '
        Me.スラブリストToolStripMenuItem.Name = "スラブリストToolStripMenuItem"
        Me.スラブリストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.スラブリストToolStripMenuItem.Text = "スラブリスト"
        '
        '床下地業ToolStripMenuItem
        '
        Me.床下地業ToolStripMenuItem.Name = "床下地業ToolStripMenuItem"
        Me.床下地業ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.床下地業ToolStripMenuItem.Text = "床下地業"
        '
        '床組ToolStripMenuItem
        '
        Me.床組ToolStripMenuItem.Name = "床組ToolStripMenuItem"
        Me.床組ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.床組ToolStripMenuItem.Text = "床組"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(159, 6)
        '
        '壁リストToolStripMenuItem
        '
        Me.壁リストToolStripMenuItem.Name = "壁リストToolStripMenuItem"
        Me.壁リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.壁リストToolStripMenuItem.Text = "壁リスト"
        '
        '壁ｽﾘｯﾄToolStripMenuItem
        '
        Me.壁ｽﾘｯﾄToolStripMenuItem.Name = "壁ｽﾘｯﾄToolStripMenuItem"
        Me.壁ｽﾘｯﾄToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.壁ｽﾘｯﾄToolStripMenuItem.Text = "壁ｽﾘｯﾄ"
        '
        '壁組ToolStripMenuItem
        '
        Me.壁組ToolStripMenuItem.Name = "壁組ToolStripMenuItem"
        Me.壁組ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.壁組ToolStripMenuItem.Text = "壁組"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(159, 6)
        '
        '鉄骨継手ToolStripMenuItem
        '
        Me.鉄骨継手ToolStripMenuItem.Name = "鉄骨継手ToolStripMenuItem"
        Me.鉄骨継手ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.鉄骨継手ToolStripMenuItem.Text = "鉄骨 接合部リスト"
        '
        '柱脚リストToolStripMenuItem
        '
        Me.柱脚リストToolStripMenuItem.Name = "柱脚リストToolStripMenuItem"
        Me.柱脚リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.柱脚リストToolStripMenuItem.Text = "鉄骨 柱脚リスト"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(159, 6)
        '
        '型枠リストToolStripMenuItem
        '
        Me.型枠リストToolStripMenuItem.Enabled = False
        Me.型枠リストToolStripMenuItem.Name = "型枠リストToolStripMenuItem"
        Me.型枠リストToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.型枠リストToolStripMenuItem.Text = "型枠リスト"
        '
        '建物DBToolStripMenuItem
        '
        Me.建物DBToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.建物DB配置ToolStripMenuItem, Me.ToolStripMenuItem26, Me.建物DB部材編集ToolStripMenuItem, Me.建物DB座標編集ToolStripMenuItem})
        Me.建物DBToolStripMenuItem.Name = "建物DBToolStripMenuItem"
        Me.建物DBToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.建物DBToolStripMenuItem.Text = "建物DB"
        '
        '建物DB配置ToolStripMenuItem
        '
        Me.建物DB配置ToolStripMenuItem.Name = "建物DB配置ToolStripMenuItem"
        Me.建物DB配置ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.建物DB配置ToolStripMenuItem.Text = "建物DB配置"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(158, 6)
        '
        '建物DB部材編集ToolStripMenuItem
        '
        Me.建物DB部材編集ToolStripMenuItem.Name = "建物DB部材編集ToolStripMenuItem"
        Me.建物DB部材編集ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.建物DB部材編集ToolStripMenuItem.Text = "建物DB部材編集"
        '
        '建物DB座標編集ToolStripMenuItem
        '
        Me.建物DB座標編集ToolStripMenuItem.Name = "建物DB座標編集ToolStripMenuItem"
        Me.建物DB座標編集ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.建物DB座標編集ToolStripMenuItem.Text = "建物DB座標編集"
        '
        'RC積算ToolStripMenuItem
        '
        Me.RC積算ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.手計算RCToolStripMenuItem, Me.ToolStripSeparator1, Me.個別RC基礎ToolStripMenuItem, Me.個別RC柱ToolStripMenuItem, Me.個別RC梁ToolStripMenuItem, Me.個別RCｽﾗﾌﾞToolStripMenuItem, Me.個別RC壁ToolStripMenuItem, Me.ToolStripMenuItem17})
        Me.RC積算ToolStripMenuItem.Name = "RC積算ToolStripMenuItem"
        Me.RC積算ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.RC積算ToolStripMenuItem.Text = "ＲＣ積算"
        '
        '手計算RCToolStripMenuItem
        '
        Me.手計算RCToolStripMenuItem.Name = "手計算RCToolStripMenuItem"
        Me.手計算RCToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.手計算RCToolStripMenuItem.Text = "手計算RC"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        '個別RC基礎ToolStripMenuItem
        '
        Me.個別RC基礎ToolStripMenuItem.Name = "個別RC基礎ToolStripMenuItem"
        Me.個別RC基礎ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.個別RC基礎ToolStripMenuItem.Text = "個別RC 基礎"
        '
        '個別RC柱ToolStripMenuItem
        '
        Me.個別RC柱ToolStripMenuItem.Name = "個別RC柱ToolStripMenuItem"
        Me.個別RC柱ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.個別RC柱ToolStripMenuItem.Text = "個別RC 柱"
        '
        '個別RC梁ToolStripMenuItem
        '
        Me.個別RC梁ToolStripMenuItem.Name = "個別RC梁ToolStripMenuItem"
        Me.個別RC梁ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.個別RC梁ToolStripMenuItem.Text = "個別RC 梁"
        '
        '個別RCｽﾗﾌﾞToolStripMenuItem
        '
        Me.個別RCｽﾗﾌﾞToolStripMenuItem.Name = "個別RCｽﾗﾌﾞToolStripMenuItem"
        Me.個別RCｽﾗﾌﾞToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.個別RCｽﾗﾌﾞToolStripMenuItem.Text = "個別RC ｽﾗﾌﾞ"
        '
        '個別RC壁ToolStripMenuItem
        '
        Me.個別RC壁ToolStripMenuItem.Name = "個別RC壁ToolStripMenuItem"
        Me.個別RC壁ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.個別RC壁ToolStripMenuItem.Text = "個別RC 壁"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(136, 6)
        '
        '鉄骨積算ToolStripMenuItem
        '
        Me.鉄骨積算ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.手計算SToolStripMenuItem, Me.ToolStripSeparator2, Me.個別S柱ToolStripMenuItem, Me.個別S梁ToolStripMenuItem})
        Me.鉄骨積算ToolStripMenuItem.Name = "鉄骨積算ToolStripMenuItem"
        Me.鉄骨積算ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.鉄骨積算ToolStripMenuItem.Text = "鉄骨積算"
        '
        '手計算SToolStripMenuItem
        '
        Me.手計算SToolStripMenuItem.Name = "手計算SToolStripMenuItem"
        Me.手計算SToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.手計算SToolStripMenuItem.Text = "手計算S"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(116, 6)
        '
        '個別S柱ToolStripMenuItem
        '
        Me.個別S柱ToolStripMenuItem.Name = "個別S柱ToolStripMenuItem"
        Me.個別S柱ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.個別S柱ToolStripMenuItem.Text = "個別S 柱"
        '
        '個別S梁ToolStripMenuItem
        '
        Me.個別S梁ToolStripMenuItem.Name = "個別S梁ToolStripMenuItem"
        Me.個別S梁ToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.個別S梁ToolStripMenuItem.Text = "個別S 梁"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.建具リストToolStripMenuItem, Me.ToolStripSeparator3, Me.外装積算ToolStripMenuItem, Me.内装積算ToolStripMenuItem, Me.建具積算ToolStripMenuItem, Me.ToolStripMenuItem, Me.外構積算ToolStripMenuItem, Me.解体積算ToolStripMenuItem, Me.その他積算ToolStripMenuItem, Me.ToolStripMenuItem7, Me.複合仕上参照ToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(103, 20)
        Me.ToolStripMenuItem4.Text = "数量算出書入力"
        '
        '建具リストToolStripMenuItem
        '
        Me.建具リストToolStripMenuItem.Name = "建具リストToolStripMenuItem"
        Me.建具リストToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.建具リストToolStripMenuItem.Text = "開口リスト（建具）"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(168, 6)
        '
        '外装積算ToolStripMenuItem
        '
        Me.外装積算ToolStripMenuItem.Name = "外装積算ToolStripMenuItem"
        Me.外装積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.外装積算ToolStripMenuItem.Text = "外装積算"
        '
        '内装積算ToolStripMenuItem
        '
        Me.内装積算ToolStripMenuItem.Name = "内装積算ToolStripMenuItem"
        Me.内装積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.内装積算ToolStripMenuItem.Text = "内装積算"
        '
        '建具積算ToolStripMenuItem
        '
        Me.建具積算ToolStripMenuItem.Name = "建具積算ToolStripMenuItem"
        Me.建具積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.建具積算ToolStripMenuItem.Text = "建具積算"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(168, 6)
        '
        '外構積算ToolStripMenuItem
        '
        Me.外構積算ToolStripMenuItem.Name = "外構積算ToolStripMenuItem"
        Me.外構積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.外構積算ToolStripMenuItem.Text = "外構積算"
        '
        '解体積算ToolStripMenuItem
        '
        Me.解体積算ToolStripMenuItem.Name = "解体積算ToolStripMenuItem"
        Me.解体積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.解体積算ToolStripMenuItem.Text = "解体積算"
        '
        'その他積算ToolStripMenuItem
        '
        Me.その他積算ToolStripMenuItem.Name = "その他積算ToolStripMenuItem"
        Me.その他積算ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.その他積算ToolStripMenuItem.Text = "その他積算"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(168, 6)
        '
        '複合仕上参照ToolStripMenuItem
        '
        Me.複合仕上参照ToolStripMenuItem.Name = "複合仕上参照ToolStripMenuItem"
        Me.複合仕上参照ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.複合仕上参照ToolStripMenuItem.Text = "複合仕上参照"
        '
        '演算処理ToolStripMenuItem
        '
        Me.演算処理ToolStripMenuItem.Name = "演算処理ToolStripMenuItem"
        Me.演算処理ToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.演算処理ToolStripMenuItem.Text = "演算/出力処理"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.工事区分ToolStripMenuItem, Me.工事種目ToolStripMenuItem, Me.部位名称ToolStripMenuItem, Me.代表単位ToolStripMenuItem, Me.項目名称ToolStripMenuItem, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem1, Me.コンクリート材料ToolStripMenuItem, Me.ToolStripMenuItem3, Me.鉄骨ﾏｽﾀｰToolStripMenuItem})
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripMenuItem24.Text = "マスター"
        '
        '工事区分ToolStripMenuItem
        '
        Me.工事区分ToolStripMenuItem.Name = "工事区分ToolStripMenuItem"
        Me.工事区分ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.工事区分ToolStripMenuItem.Text = "工事区分"
        '
        '工事種目ToolStripMenuItem
        '
        Me.工事種目ToolStripMenuItem.Name = "工事種目ToolStripMenuItem"
        Me.工事種目ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.工事種目ToolStripMenuItem.Text = "工事種目"
        '
        '部位名称ToolStripMenuItem
        '
        Me.部位名称ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.仕上部位ToolStripMenuItem, Me.躯体部位ToolStripMenuItem})
        Me.部位名称ToolStripMenuItem.Name = "部位名称ToolStripMenuItem"
        Me.部位名称ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.部位名称ToolStripMenuItem.Text = "部位名称"
        '
        '仕上部位ToolStripMenuItem
        '
        Me.仕上部位ToolStripMenuItem.Name = "仕上部位ToolStripMenuItem"
        Me.仕上部位ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.仕上部位ToolStripMenuItem.Text = "仕上部位"
        '
        '躯体部位ToolStripMenuItem
        '
        Me.躯体部位ToolStripMenuItem.Name = "躯体部位ToolStripMenuItem"
        Me.躯体部位ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.躯体部位ToolStripMenuItem.Text = "躯体部位"
        '
        '代表単位ToolStripMenuItem
        '
        Me.代表単位ToolStripMenuItem.Name = "代表単位ToolStripMenuItem"
        Me.代表単位ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.代表単位ToolStripMenuItem.Text = "代表単位"
        '
        '項目名称ToolStripMenuItem
        '
        Me.項目名称ToolStripMenuItem.Name = "項目名称ToolStripMenuItem"
        Me.項目名称ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.項目名称ToolStripMenuItem.Text = "仕上げ項目"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(167, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem12.Text = "総合まとめ選択Box"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'コンクリート材料ToolStripMenuItem
        '
        Me.コンクリート材料ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.土工ToolStripMenuItem, Me.地業ToolStripMenuItem, Me.鉄筋ToolStripMenuItem, Me.ｺﾝｸﾘｰﾄToolStripMenuItem, Me.型枠ToolStripMenuItem1})
        Me.コンクリート材料ToolStripMenuItem.Name = "コンクリート材料ToolStripMenuItem"
        Me.コンクリート材料ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.コンクリート材料ToolStripMenuItem.Text = "RCマスター"
        '
        '土工ToolStripMenuItem
        '
        Me.土工ToolStripMenuItem.Name = "土工ToolStripMenuItem"
        Me.土工ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.土工ToolStripMenuItem.Text = "土工"
        '
        '地業ToolStripMenuItem
        '
        Me.地業ToolStripMenuItem.Name = "地業ToolStripMenuItem"
        Me.地業ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.地業ToolStripMenuItem.Text = "地業"
        '
        '鉄筋ToolStripMenuItem
        '
        Me.鉄筋ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.鉄筋材種ToolStripMenuItem, Me.鉄筋項目ToolStripMenuItem})
        Me.鉄筋ToolStripMenuItem.Name = "鉄筋ToolStripMenuItem"
        Me.鉄筋ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.鉄筋ToolStripMenuItem.Text = "鉄筋"
        '
        '鉄筋材種ToolStripMenuItem
        '
        Me.鉄筋材種ToolStripMenuItem.Name = "鉄筋材種ToolStripMenuItem"
        Me.鉄筋材種ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.鉄筋材種ToolStripMenuItem.Text = "鉄筋材種"
        '
        '鉄筋項目ToolStripMenuItem
        '
        Me.鉄筋項目ToolStripMenuItem.Name = "鉄筋項目ToolStripMenuItem"
        Me.鉄筋項目ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.鉄筋項目ToolStripMenuItem.Text = "鉄筋項目"
        '
        'ｺﾝｸﾘｰﾄToolStripMenuItem
        '
        Me.ｺﾝｸﾘｰﾄToolStripMenuItem.Name = "ｺﾝｸﾘｰﾄToolStripMenuItem"
        Me.ｺﾝｸﾘｰﾄToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ｺﾝｸﾘｰﾄToolStripMenuItem.Text = "ｺﾝｸﾘｰﾄ"
        '
        '型枠ToolStripMenuItem1
        '
        Me.型枠ToolStripMenuItem1.Name = "型枠ToolStripMenuItem1"
        Me.型枠ToolStripMenuItem1.Size = New System.Drawing.Size(110, 22)
        Me.型枠ToolStripMenuItem1.Text = "型枠"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(167, 6)
        '
        '鉄骨ﾏｽﾀｰToolStripMenuItem
        '
        Me.鉄骨ﾏｽﾀｰToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.鉄骨材種ToolStripMenuItem, Me.鋼種ﾏｽﾀｰToolStripMenuItem, Me.ToolStripMenuItem10, Me.鋼材ﾏｽﾀｰToolStripMenuItem})
        Me.鉄骨ﾏｽﾀｰToolStripMenuItem.Name = "鉄骨ﾏｽﾀｰToolStripMenuItem"
        Me.鉄骨ﾏｽﾀｰToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.鉄骨ﾏｽﾀｰToolStripMenuItem.Text = "鉄骨ﾏｽﾀｰ"
        '
        '鉄骨材種ToolStripMenuItem
        '
        Me.鉄骨材種ToolStripMenuItem.Name = "鉄骨材種ToolStripMenuItem"
        Me.鉄骨材種ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.鉄骨材種ToolStripMenuItem.Text = "鉄骨材種"
        '
        '鋼種ﾏｽﾀｰToolStripMenuItem
        '
        Me.鋼種ﾏｽﾀｰToolStripMenuItem.Name = "鋼種ﾏｽﾀｰToolStripMenuItem"
        Me.鋼種ﾏｽﾀｰToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.鋼種ﾏｽﾀｰToolStripMenuItem.Text = "鋼種ﾏｽﾀｰ"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(119, 6)
        '
        '鋼材ﾏｽﾀｰToolStripMenuItem
        '
        Me.鋼材ﾏｽﾀｰToolStripMenuItem.Name = "鋼材ﾏｽﾀｰToolStripMenuItem"
        Me.鋼材ﾏｽﾀｰToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.鋼材ﾏｽﾀｰToolStripMenuItem.Text = "鉄骨ﾏｽﾀｰ"
        '
        'チェックシートToolStripMenuItem
        '
        Me.チェックシートToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新営工事ToolStripMenuItem, Me.改修工事ToolStripMenuItem})
        Me.チェックシートToolStripMenuItem.Name = "チェックシートToolStripMenuItem"
        Me.チェックシートToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.チェックシートToolStripMenuItem.Text = "チェックシート"
        '
        '新営工事ToolStripMenuItem
        '
        Me.新営工事ToolStripMenuItem.Name = "新営工事ToolStripMenuItem"
        Me.新営工事ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.新営工事ToolStripMenuItem.Text = "新営工事"
        '
        '改修工事ToolStripMenuItem
        '
        Me.改修工事ToolStripMenuItem.Name = "改修工事ToolStripMenuItem"
        Me.改修工事ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.改修工事ToolStripMenuItem.Text = "改修工事"
        '
        'ユーティリィToolStripMenuItem
        '
        Me.ユーティリィToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ユーザー情報ToolStripMenuItem})
        Me.ユーティリィToolStripMenuItem.Name = "ユーティリィToolStripMenuItem"
        Me.ユーティリィToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ユーティリィToolStripMenuItem.Text = "ヘルプ"
        '
        'ユーザー情報ToolStripMenuItem
        '
        Me.ユーザー情報ToolStripMenuItem.Name = "ユーザー情報ToolStripMenuItem"
        Me.ユーザー情報ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ユーザー情報ToolStripMenuItem.Text = "ユーザー情報"
        '
        '管理者ﾒﾆｭｰToolStripMenuItem
        '
        Me.管理者ﾒﾆｭｰToolStripMenuItem.Name = "管理者ﾒﾆｭｰToolStripMenuItem"
        Me.管理者ﾒﾆｭｰToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.管理者ﾒﾆｭｰToolStripMenuItem.Text = "管理者ﾒﾆｭｰ"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1213, 731)
        Me.TabControl1.TabIndex = 157
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1205, 705)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "物件選択"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1199, 699)
        Me.SplitContainer1.SplitterDistance = 124
        Me.SplitContainer1.TabIndex = 165
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Button_Work_Dir)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_Work_Dir)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_Data_Dir)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer2.Size = New System.Drawing.Size(1199, 124)
        Me.SplitContainer2.SplitterDistance = 53
        Me.SplitContainer2.TabIndex = 165
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.run_Label_Top)
        Me.SplitContainer3.Panel1.Controls.Add(Me.user_Label_Top)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer3.Size = New System.Drawing.Size(1199, 53)
        Me.SplitContainer3.SplitterDistance = 875
        Me.SplitContainer3.TabIndex = 0
        '
        'run_Label_Top
        '
        Me.run_Label_Top.AutoSize = True
        Me.run_Label_Top.Location = New System.Drawing.Point(35, 33)
        Me.run_Label_Top.Name = "run_Label_Top"
        Me.run_Label_Top.Size = New System.Drawing.Size(53, 12)
        Me.run_Label_Top.TabIndex = 204
        Me.run_Label_Top.Text = "動作ﾓｰﾄﾞ"
        '
        'user_Label_Top
        '
        Me.user_Label_Top.AutoSize = True
        Me.user_Label_Top.Location = New System.Drawing.Point(35, 11)
        Me.user_Label_Top.Name = "user_Label_Top"
        Me.user_Label_Top.Size = New System.Drawing.Size(40, 12)
        Me.user_Label_Top.TabIndex = 203
        Me.user_Label_Top.Text = "ﾕｰｻﾞｰ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.MediumOrchid
        Me.Label6.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(192, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 22)
        Me.Label6.TabIndex = 202
        Me.Label6.Text = "Es Pro 2022"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.MediumOrchid
        Me.Label9.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(277, 14)
        Me.Label9.TabIndex = 162
        Me.Label9.Text = "Copyright © 2013 mineZo All Rights Reserved. "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.MediumOrchid
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(320, 53)
        Me.Label8.TabIndex = 200
        '
        'Button_Work_Dir
        '
        Me.Button_Work_Dir.Location = New System.Drawing.Point(16, 5)
        Me.Button_Work_Dir.Name = "Button_Work_Dir"
        Me.Button_Work_Dir.Size = New System.Drawing.Size(151, 28)
        Me.Button_Work_Dir.TabIndex = 150
        Me.Button_Work_Dir.Text = "作業フォルダーの選択"
        Me.Button_Work_Dir.UseVisualStyleBackColor = True
        '
        'Label_Work_Dir
        '
        Me.Label_Work_Dir.AutoSize = True
        Me.Label_Work_Dir.ForeColor = System.Drawing.Color.Green
        Me.Label_Work_Dir.Location = New System.Drawing.Point(196, 13)
        Me.Label_Work_Dir.Name = "Label_Work_Dir"
        Me.Label_Work_Dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Work_Dir.TabIndex = 151
        Me.Label_Work_Dir.Text = "**********"
        '
        'Label_Data_Dir
        '
        Me.Label_Data_Dir.AutoSize = True
        Me.Label_Data_Dir.ForeColor = System.Drawing.Color.Blue
        Me.Label_Data_Dir.Location = New System.Drawing.Point(196, 45)
        Me.Label_Data_Dir.Name = "Label_Data_Dir"
        Me.Label_Data_Dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Data_Dir.TabIndex = 149
        Me.Label_Data_Dir.Text = "**********"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 12)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "現在選択されているデータフォルダー"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1199, 571)
        Me.DataGridView1.TabIndex = 152
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.Button_Common_Dir)
        Me.TabPage2.Controls.Add(Me.Label_Common_Dir)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label_textEditer)
        Me.TabPage2.Controls.Add(Me.Button_textEditer)
        Me.TabPage2.Controls.Add(Me.Dxf_mk)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Combo_Dxf_typ)
        Me.TabPage2.Controls.Add(Me.Button_Master_Dir)
        Me.TabPage2.Controls.Add(Me.Label_Dxf_dir)
        Me.TabPage2.Controls.Add(Me.Label_Master_Dir)
        Me.TabPage2.Controls.Add(Me.Button_Dxf_Dir)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1205, 705)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "環境設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_PC)
        Me.GroupBox2.Controls.Add(Me.Label_PC)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.user_Label)
        Me.GroupBox2.Controls.Add(Me.run_Label)
        Me.GroupBox2.Controls.Add(Me.userID)
        Me.GroupBox2.Location = New System.Drawing.Point(679, 358)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(271, 189)
        Me.GroupBox2.TabIndex = 176
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ユーザー情報"
        '
        'TextBox_PC
        '
        Me.TextBox_PC.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox_PC.Location = New System.Drawing.Point(21, 141)
        Me.TextBox_PC.Name = "TextBox_PC"
        Me.TextBox_PC.Size = New System.Drawing.Size(202, 19)
        Me.TextBox_PC.TabIndex = 174
        '
        'Label_PC
        '
        Me.Label_PC.AutoSize = True
        Me.Label_PC.Location = New System.Drawing.Point(72, 126)
        Me.Label_PC.Name = "Label_PC"
        Me.Label_PC.Size = New System.Drawing.Size(77, 12)
        Me.Label_PC.TabIndex = 172
        Me.Label_PC.Text = "your_PC_name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 12)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "ユーザーID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'user_Label
        '
        Me.user_Label.AutoSize = True
        Me.user_Label.Location = New System.Drawing.Point(22, 75)
        Me.user_Label.Name = "user_Label"
        Me.user_Label.Size = New System.Drawing.Size(40, 12)
        Me.user_Label.TabIndex = 158
        Me.user_Label.Text = "ﾕｰｻﾞｰ"
        '
        'run_Label
        '
        Me.run_Label.AutoSize = True
        Me.run_Label.Location = New System.Drawing.Point(22, 101)
        Me.run_Label.Name = "run_Label"
        Me.run_Label.Size = New System.Drawing.Size(53, 12)
        Me.run_Label.TabIndex = 159
        Me.run_Label.Text = "動作ﾓｰﾄﾞ"
        '
        'userID
        '
        Me.userID.Location = New System.Drawing.Point(21, 34)
        Me.userID.Name = "userID"
        Me.userID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.userID.Size = New System.Drawing.Size(143, 19)
        Me.userID.TabIndex = 162
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.koteihensuu_Area_Check)
        Me.GroupBox1.Controls.Add(Me.screen_BuildDB_Check)
        Me.GroupBox1.Controls.Add(Me.screen_Output_Check)
        Me.GroupBox1.Controls.Add(Me.screen_Input_Check)
        Me.GroupBox1.Controls.Add(Me.Combo_Add_Koumoku)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 358)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(466, 295)
        Me.GroupBox1.TabIndex = 175
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "動作条件"
        '
        'koteihensuu_Area_Check
        '
        Me.koteihensuu_Area_Check.AutoSize = True
        Me.koteihensuu_Area_Check.Location = New System.Drawing.Point(22, 199)
        Me.koteihensuu_Area_Check.Name = "koteihensuu_Area_Check"
        Me.koteihensuu_Area_Check.Size = New System.Drawing.Size(264, 16)
        Me.koteihensuu_Area_Check.TabIndex = 169
        Me.koteihensuu_Area_Check.Text = "固定変数エリアを自動的に変更する（手拾い共通）"
        Me.koteihensuu_Area_Check.UseVisualStyleBackColor = True
        '
        'screen_BuildDB_Check
        '
        Me.screen_BuildDB_Check.AutoSize = True
        Me.screen_BuildDB_Check.Location = New System.Drawing.Point(22, 167)
        Me.screen_BuildDB_Check.Name = "screen_BuildDB_Check"
        Me.screen_BuildDB_Check.Size = New System.Drawing.Size(175, 16)
        Me.screen_BuildDB_Check.TabIndex = 168
        Me.screen_BuildDB_Check.Text = "建物ＤＢ入力フルスクリーン表示"
        Me.screen_BuildDB_Check.UseVisualStyleBackColor = True
        '
        'screen_Output_Check
        '
        Me.screen_Output_Check.AutoSize = True
        Me.screen_Output_Check.Location = New System.Drawing.Point(22, 135)
        Me.screen_Output_Check.Name = "screen_Output_Check"
        Me.screen_Output_Check.Size = New System.Drawing.Size(220, 16)
        Me.screen_Output_Check.TabIndex = 167
        Me.screen_Output_Check.Text = "演算・出力・総合まとめフルスクリーン表示"
        Me.screen_Output_Check.UseVisualStyleBackColor = True
        '
        'screen_Input_Check
        '
        Me.screen_Input_Check.AutoSize = True
        Me.screen_Input_Check.Location = New System.Drawing.Point(22, 101)
        Me.screen_Input_Check.Name = "screen_Input_Check"
        Me.screen_Input_Check.Size = New System.Drawing.Size(167, 16)
        Me.screen_Input_Check.TabIndex = 166
        Me.screen_Input_Check.Text = "手拾い入力フルスクリーン表示"
        Me.screen_Input_Check.UseVisualStyleBackColor = True
        '
        'Combo_Add_Koumoku
        '
        Me.Combo_Add_Koumoku.FormattingEnabled = True
        Me.Combo_Add_Koumoku.Location = New System.Drawing.Point(59, 53)
        Me.Combo_Add_Koumoku.Name = "Combo_Add_Koumoku"
        Me.Combo_Add_Koumoku.Size = New System.Drawing.Size(146, 20)
        Me.Combo_Add_Koumoku.TabIndex = 164
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(198, 12)
        Me.Label7.TabIndex = 165
        Me.Label7.Text = "拾い入力中に項目をマスターに自動追加"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Common_Dir
        '
        Me.Button_Common_Dir.Location = New System.Drawing.Point(23, 69)
        Me.Button_Common_Dir.Name = "Button_Common_Dir"
        Me.Button_Common_Dir.Size = New System.Drawing.Size(151, 28)
        Me.Button_Common_Dir.TabIndex = 169
        Me.Button_Common_Dir.Text = "共通ﾃﾞｰﾀﾌｫﾙﾀﾞｰの選択"
        Me.Button_Common_Dir.UseVisualStyleBackColor = True
        '
        'Label_Common_Dir
        '
        Me.Label_Common_Dir.AutoSize = True
        Me.Label_Common_Dir.Location = New System.Drawing.Point(180, 77)
        Me.Label_Common_Dir.Name = "Label_Common_Dir"
        Me.Label_Common_Dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Common_Dir.TabIndex = 170
        Me.Label_Common_Dir.Text = "**********"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(89, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 12)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "参考） C:\Windows\System32\notepad.exe"
        '
        'Label_textEditer
        '
        Me.Label_textEditer.AutoSize = True
        Me.Label_textEditer.Location = New System.Drawing.Point(178, 148)
        Me.Label_textEditer.Name = "Label_textEditer"
        Me.Label_textEditer.Size = New System.Drawing.Size(65, 12)
        Me.Label_textEditer.TabIndex = 167
        Me.Label_textEditer.Text = "**********"
        '
        'Button_textEditer
        '
        Me.Button_textEditer.Location = New System.Drawing.Point(21, 140)
        Me.Button_textEditer.Name = "Button_textEditer"
        Me.Button_textEditer.Size = New System.Drawing.Size(151, 28)
        Me.Button_textEditer.TabIndex = 166
        Me.Button_textEditer.Text = "ﾃｷﾄｴﾃﾞｨﾀｰの選択"
        Me.Button_textEditer.UseVisualStyleBackColor = True
        '
        'Dxf_mk
        '
        Me.Dxf_mk.Location = New System.Drawing.Point(200, 269)
        Me.Dxf_mk.Name = "Dxf_mk"
        Me.Dxf_mk.Size = New System.Drawing.Size(46, 19)
        Me.Dxf_mk.TabIndex = 161
        Me.Dxf_mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(182, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 12)
        Me.Label3.TabIndex = 160
        Me.Label3.Text = "DXF文字間隔"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 12)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "DXFの種類"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Dxf_typ
        '
        Me.Combo_Dxf_typ.FormattingEnabled = True
        Me.Combo_Dxf_typ.Location = New System.Drawing.Point(29, 268)
        Me.Combo_Dxf_typ.Name = "Combo_Dxf_typ"
        Me.Combo_Dxf_typ.Size = New System.Drawing.Size(146, 20)
        Me.Combo_Dxf_typ.TabIndex = 156
        '
        'Button_Master_Dir
        '
        Me.Button_Master_Dir.Location = New System.Drawing.Point(23, 23)
        Me.Button_Master_Dir.Name = "Button_Master_Dir"
        Me.Button_Master_Dir.Size = New System.Drawing.Size(151, 28)
        Me.Button_Master_Dir.TabIndex = 152
        Me.Button_Master_Dir.Text = "マスターフォルダーの選択"
        Me.Button_Master_Dir.UseVisualStyleBackColor = True
        '
        'Label_Dxf_dir
        '
        Me.Label_Dxf_dir.AutoSize = True
        Me.Label_Dxf_dir.Location = New System.Drawing.Point(178, 216)
        Me.Label_Dxf_dir.Name = "Label_Dxf_dir"
        Me.Label_Dxf_dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Dxf_dir.TabIndex = 155
        Me.Label_Dxf_dir.Text = "**********"
        '
        'Label_Master_Dir
        '
        Me.Label_Master_Dir.AutoSize = True
        Me.Label_Master_Dir.Location = New System.Drawing.Point(180, 31)
        Me.Label_Master_Dir.Name = "Label_Master_Dir"
        Me.Label_Master_Dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Master_Dir.TabIndex = 153
        Me.Label_Master_Dir.Text = "**********"
        '
        'Button_Dxf_Dir
        '
        Me.Button_Dxf_Dir.Location = New System.Drawing.Point(21, 208)
        Me.Button_Dxf_Dir.Name = "Button_Dxf_Dir"
        Me.Button_Dxf_Dir.Size = New System.Drawing.Size(151, 28)
        Me.Button_Dxf_Dir.TabIndex = 154
        Me.Button_Dxf_Dir.Text = "DXFフォルダーの選択"
        Me.Button_Dxf_Dir.UseVisualStyleBackColor = True
        '
        'OpenFileDialog_textEditer
        '
        Me.OpenFileDialog_textEditer.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(156, 48)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.コピーToolStripMenuItem.Text = "物件ﾃﾞｰﾀコピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.貼付けToolStripMenuItem.Text = "物件ﾃﾞｰﾀ貼付け"
        '
        'Form_Es_Pro_2017
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1213, 755)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Es_Pro_2017"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Es_Pro_2022"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
