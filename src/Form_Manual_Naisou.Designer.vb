Partial Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Manual_Naisou))
        Me.ContextMenuStrip100 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Onoff100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_mes = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView501 = New System.Windows.Forms.DataGridView()
        Me.Column501_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column501_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column501_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer19 = New System.Windows.Forms.SplitContainer()
        Me.Top_nam_Label = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView101 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView102 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView103 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DataGridView104 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DataGridView105 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Serch = New System.Windows.Forms.Button()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Check_all = New System.Windows.Forms.CheckBox()
        Me.Check_hta = New System.Windows.Forms.CheckBox()
        Me.Check_kei = New System.Windows.Forms.CheckBox()
        Me.Check_tan = New System.Windows.Forms.CheckBox()
        Me.Check_tek = New System.Windows.Forms.CheckBox()
        Me.Check_kou = New System.Windows.Forms.CheckBox()
        Me.Check_ksy = New System.Windows.Forms.CheckBox()
        Me.Check_bui = New System.Windows.Forms.CheckBox()
        Me.DataGridView201 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.List_Serch = New System.Windows.Forms.ListBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Common_dir = New System.Windows.Forms.Label()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Button_Fukugou_Put = New System.Windows.Forms.Button()
        Me.Button_Fukugou_Get = New System.Windows.Forms.Button()
        Me.Button_Fukugou_List = New System.Windows.Forms.Button()
        Me.DataGridView301 = New System.Windows.Forms.DataGridView()
        Me.Column301_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView401 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Data_Dir = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Current_Data = New System.Windows.Forms.TextBox()
        Me.Button_inputData_List = New System.Windows.Forms.Button()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.SplitContainer18 = New System.Windows.Forms.SplitContainer()
        Me.Label_Add_koumoku = New System.Windows.Forms.Label()
        Me.Button_up = New System.Windows.Forms.Button()
        Me.Button_dn = New System.Windows.Forms.Button()
        Me.Button_Tategu_hen = New System.Windows.Forms.Button()
        Me.Button_Tategu_List = New System.Windows.Forms.Button()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip201 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行貼付201ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.行ｸﾘｱ201ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip301 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog301 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip401 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog501 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip501 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.データ読込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip100.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer19.Panel1.SuspendLayout()
        Me.SplitContainer19.Panel2.SuspendLayout()
        Me.SplitContainer19.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView102, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView103, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridView104, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView105, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.DataGridView201, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView401, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.Panel2.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer18.Panel1.SuspendLayout()
        Me.SplitContainer18.Panel2.SuspendLayout()
        Me.SplitContainer18.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip201.SuspendLayout()
        Me.ContextMenuStrip301.SuspendLayout()
        Me.ContextMenuStrip401.SuspendLayout()
        Me.ContextMenuStrip501.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip100
        '
        Me.ContextMenuStrip100.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除100ToolStripMenuItem, Me.ToolStripMenuItem4, Me.Onoff100ToolStripMenuItem})
        Me.ContextMenuStrip100.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip100.Size = New System.Drawing.Size(146, 132)
        '
        '行追加100ToolStripMenuItem
        '
        Me.行追加100ToolStripMenuItem.Name = "行追加100ToolStripMenuItem"
        Me.行追加100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加100ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー100ToolStripMenuItem
        '
        Me.行コピー100ToolStripMenuItem.Name = "行コピー100ToolStripMenuItem"
        Me.行コピー100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー100ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け100ToolStripMenuItem
        '
        Me.行貼付け100ToolStripMenuItem.Name = "行貼付け100ToolStripMenuItem"
        Me.行貼付け100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け100ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 6)
        '
        '行削除100ToolStripMenuItem
        '
        Me.行削除100ToolStripMenuItem.Name = "行削除100ToolStripMenuItem"
        Me.行削除100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除100ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(142, 6)
        '
        'Onoff100ToolStripMenuItem
        '
        Me.Onoff100ToolStripMenuItem.Name = "Onoff100ToolStripMenuItem"
        Me.Onoff100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Onoff100ToolStripMenuItem.Text = "× on/off"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer10)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1327, 667)
        Me.SplitContainer1.SplitterDistance = 401
        Me.SplitContainer1.TabIndex = 323
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_mes)
        Me.SplitContainer10.Size = New System.Drawing.Size(401, 667)
        Me.SplitContainer10.SplitterDistance = 635
        Me.SplitContainer10.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column12, Me.DataGridViewTextBoxColumn4, Me.Column1_5, Me.DataGridViewTextBoxColumn6, Me.Column11})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 45
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(401, 635)
        Me.DataGridView1.TabIndex = 959
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "拾い名称（×）"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'Column12
        '
        Me.Column12.HeaderText = "階(ﾒﾓ)"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "倍数"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'Column1_5
        '
        Me.Column1_5.HeaderText = "工事区分"
        Me.Column1_5.Name = "Column1_5"
        Me.Column1_5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 150
        '
        'Column11
        '
        Me.Column11.HeaderText = "****"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 60
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_mes.ForeColor = System.Drawing.Color.Black
        Me.Label_mes.Location = New System.Drawing.Point(12, 9)
        Me.Label_mes.Name = "Label_mes"
        Me.Label_mes.Size = New System.Drawing.Size(33, 12)
        Me.Label_mes.TabIndex = 1
        Me.Label_mes.Text = "****"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(922, 667)
        Me.SplitContainer2.SplitterDistance = 763
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer16)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer19)
        Me.SplitContainer3.Size = New System.Drawing.Size(763, 667)
        Me.SplitContainer3.SplitterDistance = 145
        Me.SplitContainer3.TabIndex = 0
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.DataGridView2)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.DataGridView501)
        Me.SplitContainer16.Size = New System.Drawing.Size(763, 145)
        Me.SplitContainer16.SplitterDistance = 434
        Me.SplitContainer16.TabIndex = 961
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column5, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 30
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(434, 145)
        Me.DataGridView2.TabIndex = 960
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "変数名"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "計算式"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 250
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "結果"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "桁"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "解説(出力されます)"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 170
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "warning"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'DataGridView501
        '
        Me.DataGridView501.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView501.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column501_1, Me.Column501_2, Me.Column501_3})
        Me.DataGridView501.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView501.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView501.Name = "DataGridView501"
        Me.DataGridView501.RowHeadersWidth = 30
        Me.DataGridView501.RowTemplate.Height = 21
        Me.DataGridView501.Size = New System.Drawing.Size(325, 145)
        Me.DataGridView501.TabIndex = 961
        '
        'Column501_1
        '
        Me.Column501_1.HeaderText = "入力ﾃﾞｰﾀﾌｧｲﾙ名"
        Me.Column501_1.Name = "Column501_1"
        Me.Column501_1.Width = 130
        '
        'Column501_2
        '
        Me.Column501_2.HeaderText = "演算"
        Me.Column501_2.Name = "Column501_2"
        Me.Column501_2.Width = 50
        '
        'Column501_3
        '
        Me.Column501_3.HeaderText = "メモ"
        Me.Column501_3.Name = "Column501_3"
        Me.Column501_3.Width = 90
        '
        'SplitContainer19
        '
        Me.SplitContainer19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer19.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer19.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer19.Name = "SplitContainer19"
        Me.SplitContainer19.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer19.Panel1
        '
        Me.SplitContainer19.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SplitContainer19.Panel1.Controls.Add(Me.Top_nam_Label)
        '
        'SplitContainer19.Panel2
        '
        Me.SplitContainer19.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer19.Size = New System.Drawing.Size(763, 518)
        Me.SplitContainer19.SplitterDistance = 25
        Me.SplitContainer19.TabIndex = 1
        '
        'Top_nam_Label
        '
        Me.Top_nam_Label.BackColor = System.Drawing.Color.Aqua
        Me.Top_nam_Label.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Top_nam_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Top_nam_Label.Location = New System.Drawing.Point(0, 0)
        Me.Top_nam_Label.Name = "Top_nam_Label"
        Me.Top_nam_Label.Size = New System.Drawing.Size(763, 25)
        Me.Top_nam_Label.TabIndex = 0
        Me.Top_nam_Label.Text = "現在選択中のデータ"
        Me.Top_nam_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(763, 489)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView101)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(755, 463)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView101
        '
        Me.DataGridView101.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView101.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Column1, Me.Column2, Me.Column6, Me.Column3, Me.Column4})
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.DataGridView101.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.RowHeadersWidth = 40
        Me.DataGridView101.RowTemplate.Height = 21
        Me.DataGridView101.Size = New System.Drawing.Size(749, 457)
        Me.DataGridView101.TabIndex = 961
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "項目(×で算定外)"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 160
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 250
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "係数"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "拾い単位"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "warning!"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 140
        '
        'Column3
        '
        Me.Column3.HeaderText = "******"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "メモ"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView102)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(755, 463)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView102
        '
        Me.DataGridView102.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView102.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.Column7, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24})
        Me.DataGridView102.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView102.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView102.Name = "DataGridView102"
        Me.DataGridView102.RowHeadersWidth = 40
        Me.DataGridView102.RowTemplate.Height = 21
        Me.DataGridView102.Size = New System.Drawing.Size(749, 457)
        Me.DataGridView102.TabIndex = 962
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 60
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "項目(×で算定外)"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 160
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 250
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "拾い単位"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "warning!"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 140
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "******"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 200
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView103)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(755, 463)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView103
        '
        Me.DataGridView103.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView103.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.Column8, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33})
        Me.DataGridView103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView103.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView103.Name = "DataGridView103"
        Me.DataGridView103.RowHeadersWidth = 40
        Me.DataGridView103.RowTemplate.Height = 21
        Me.DataGridView103.Size = New System.Drawing.Size(749, 457)
        Me.DataGridView103.TabIndex = 963
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Width = 60
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Width = 80
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "項目(×で算定外)"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 160
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 250
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 60
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Width = 60
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "拾い単位"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "warning!"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 140
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "******"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Width = 200
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridView104)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(755, 463)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DataGridView104
        '
        Me.DataGridView104.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView104.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.Column9, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42})
        Me.DataGridView104.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView104.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView104.Name = "DataGridView104"
        Me.DataGridView104.RowHeadersWidth = 40
        Me.DataGridView104.RowTemplate.Height = 21
        Me.DataGridView104.Size = New System.Drawing.Size(749, 457)
        Me.DataGridView104.TabIndex = 963
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 60
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Width = 80
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "項目(×で算定外)"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Width = 160
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Width = 250
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 60
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Width = 60
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "拾い単位"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "warning!"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 140
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "******"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 200
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DataGridView105)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(755, 463)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DataGridView105
        '
        Me.DataGridView105.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView105.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49, Me.Column10, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51})
        Me.DataGridView105.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView105.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView105.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView105.Name = "DataGridView105"
        Me.DataGridView105.RowHeadersWidth = 40
        Me.DataGridView105.RowTemplate.Height = 21
        Me.DataGridView105.Size = New System.Drawing.Size(749, 457)
        Me.DataGridView105.TabIndex = 963
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Width = 60
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Width = 80
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "項目(×で算定外)"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Width = 160
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.Width = 250
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Width = 60
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.Width = 60
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "拾い単位"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "warning!"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 140
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "******"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.Width = 200
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(755, 463)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.SplitContainer5)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(755, 463)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "検索・置換"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.List_Serch)
        Me.SplitContainer5.Size = New System.Drawing.Size(749, 457)
        Me.SplitContainer5.SplitterDistance = 198
        Me.SplitContainer5.TabIndex = 1
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.SplitContainer7)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer6.Size = New System.Drawing.Size(749, 198)
        Me.SplitContainer6.SplitterDistance = 58
        Me.SplitContainer6.TabIndex = 0
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.SplitContainer11)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer9)
        Me.SplitContainer7.Size = New System.Drawing.Size(749, 58)
        Me.SplitContainer7.SplitterDistance = 344
        Me.SplitContainer7.TabIndex = 0
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer11.Size = New System.Drawing.Size(344, 58)
        Me.SplitContainer11.SplitterDistance = 168
        Me.SplitContainer11.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 58)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "●検索or置換"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(29, 36)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "置換"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(29, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "検索"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton22)
        Me.GroupBox4.Controls.Add(Me.RadioButton21)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(172, 58)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "●方法"
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(29, 36)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton22.TabIndex = 3
        Me.RadioButton22.Text = "項目単位"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(29, 18)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton21.TabIndex = 2
        Me.RadioButton21.Text = "行単位"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer9.Size = New System.Drawing.Size(401, 58)
        Me.SplitContainer9.SplitterDistance = 179
        Me.SplitContainer9.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton12)
        Me.GroupBox2.Controls.Add(Me.RadioButton11)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(179, 58)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "● 対象"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(27, 36)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton12.TabIndex = 3
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "全件対象"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(27, 18)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(90, 16)
        Me.RadioButton11.TabIndex = 2
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "当該拾いのみ"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Serch)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(218, 58)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "● 開始"
        '
        'Button_Serch
        '
        Me.Button_Serch.Location = New System.Drawing.Point(26, 18)
        Me.Button_Serch.Name = "Button_Serch"
        Me.Button_Serch.Size = New System.Drawing.Size(126, 34)
        Me.Button_Serch.TabIndex = 0
        Me.Button_Serch.Text = "指定実行"
        Me.Button_Serch.UseVisualStyleBackColor = True
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_all)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_hta)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_kei)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_tan)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_tek)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_kou)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_ksy)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_bui)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.DataGridView201)
        Me.SplitContainer8.Size = New System.Drawing.Size(749, 136)
        Me.SplitContainer8.SplitterDistance = 25
        Me.SplitContainer8.TabIndex = 0
        '
        'Check_all
        '
        Me.Check_all.AutoSize = True
        Me.Check_all.Location = New System.Drawing.Point(14, 6)
        Me.Check_all.Name = "Check_all"
        Me.Check_all.Size = New System.Drawing.Size(36, 16)
        Me.Check_all.TabIndex = 967
        Me.Check_all.Text = "all"
        Me.Check_all.UseVisualStyleBackColor = True
        '
        'Check_hta
        '
        Me.Check_hta.AutoSize = True
        Me.Check_hta.Location = New System.Drawing.Point(556, 6)
        Me.Check_hta.Name = "Check_hta"
        Me.Check_hta.Size = New System.Drawing.Size(70, 16)
        Me.Check_hta.TabIndex = 966
        Me.Check_hta.Text = "拾い単位"
        Me.Check_hta.UseVisualStyleBackColor = True
        '
        'Check_kei
        '
        Me.Check_kei.AutoSize = True
        Me.Check_kei.Location = New System.Drawing.Point(502, 7)
        Me.Check_kei.Name = "Check_kei"
        Me.Check_kei.Size = New System.Drawing.Size(48, 16)
        Me.Check_kei.TabIndex = 965
        Me.Check_kei.Text = "係数"
        Me.Check_kei.UseVisualStyleBackColor = True
        '
        'Check_tan
        '
        Me.Check_tan.AutoSize = True
        Me.Check_tan.Location = New System.Drawing.Point(448, 7)
        Me.Check_tan.Name = "Check_tan"
        Me.Check_tan.Size = New System.Drawing.Size(48, 16)
        Me.Check_tan.TabIndex = 4
        Me.Check_tan.Text = "単位"
        Me.Check_tan.UseVisualStyleBackColor = True
        '
        'Check_tek
        '
        Me.Check_tek.AutoSize = True
        Me.Check_tek.Location = New System.Drawing.Point(307, 7)
        Me.Check_tek.Name = "Check_tek"
        Me.Check_tek.Size = New System.Drawing.Size(48, 16)
        Me.Check_tek.TabIndex = 3
        Me.Check_tek.Text = "摘要"
        Me.Check_tek.UseVisualStyleBackColor = True
        '
        'Check_kou
        '
        Me.Check_kou.AutoSize = True
        Me.Check_kou.Location = New System.Drawing.Point(196, 6)
        Me.Check_kou.Name = "Check_kou"
        Me.Check_kou.Size = New System.Drawing.Size(48, 16)
        Me.Check_kou.TabIndex = 2
        Me.Check_kou.Text = "項目"
        Me.Check_kou.UseVisualStyleBackColor = True
        '
        'Check_ksy
        '
        Me.Check_ksy.AutoSize = True
        Me.Check_ksy.Location = New System.Drawing.Point(122, 6)
        Me.Check_ksy.Name = "Check_ksy"
        Me.Check_ksy.Size = New System.Drawing.Size(48, 16)
        Me.Check_ksy.TabIndex = 1
        Me.Check_ksy.Text = "工種"
        Me.Check_ksy.UseVisualStyleBackColor = True
        '
        'Check_bui
        '
        Me.Check_bui.AutoSize = True
        Me.Check_bui.Location = New System.Drawing.Point(68, 6)
        Me.Check_bui.Name = "Check_bui"
        Me.Check_bui.Size = New System.Drawing.Size(48, 16)
        Me.Check_bui.TabIndex = 0
        Me.Check_bui.Text = "部位"
        Me.Check_bui.UseVisualStyleBackColor = True
        '
        'DataGridView201
        '
        Me.DataGridView201.AllowUserToAddRows = False
        Me.DataGridView201.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView201.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54, Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56, Me.DataGridViewTextBoxColumn57})
        Me.DataGridView201.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView201.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView201.Name = "DataGridView201"
        Me.DataGridView201.RowHeadersWidth = 60
        Me.DataGridView201.RowTemplate.Height = 21
        Me.DataGridView201.Size = New System.Drawing.Size(749, 107)
        Me.DataGridView201.TabIndex = 964
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Width = 70
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Width = 120
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.Width = 150
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Width = 50
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Width = 50
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.HeaderText = "拾単位"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 50
        '
        'List_Serch
        '
        Me.List_Serch.BackColor = System.Drawing.SystemColors.Window
        Me.List_Serch.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_Serch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_Serch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_Serch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_Serch.ItemHeight = 12
        Me.List_Serch.Location = New System.Drawing.Point(0, 0)
        Me.List_Serch.Name = "List_Serch"
        Me.List_Serch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_Serch.Size = New System.Drawing.Size(749, 255)
        Me.List_Serch.TabIndex = 349
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.SplitContainer12)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(755, 463)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "複合仕上"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer12.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer12.Name = "SplitContainer12"
        Me.SplitContainer12.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer12.Panel1.Controls.Add(Me.Label_Common_dir)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.SplitContainer13)
        Me.SplitContainer12.Size = New System.Drawing.Size(749, 457)
        Me.SplitContainer12.SplitterDistance = 32
        Me.SplitContainer12.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "共有ﾃﾞｰﾀparh:"
        '
        'Label_Common_dir
        '
        Me.Label_Common_dir.AutoSize = True
        Me.Label_Common_dir.Location = New System.Drawing.Point(84, 9)
        Me.Label_Common_dir.Name = "Label_Common_dir"
        Me.Label_Common_dir.Size = New System.Drawing.Size(35, 12)
        Me.Label_Common_dir.TabIndex = 1
        Me.Label_Common_dir.Text = "*****"
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.SplitContainer14)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.DataGridView401)
        Me.SplitContainer13.Size = New System.Drawing.Size(749, 421)
        Me.SplitContainer13.SplitterDistance = 258
        Me.SplitContainer13.TabIndex = 0
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.Button_Fukugou_Put)
        Me.SplitContainer14.Panel1.Controls.Add(Me.Button_Fukugou_Get)
        Me.SplitContainer14.Panel1.Controls.Add(Me.Button_Fukugou_List)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.DataGridView301)
        Me.SplitContainer14.Size = New System.Drawing.Size(258, 421)
        Me.SplitContainer14.SplitterDistance = 57
        Me.SplitContainer14.TabIndex = 0
        '
        'Button_Fukugou_Put
        '
        Me.Button_Fukugou_Put.Enabled = False
        Me.Button_Fukugou_Put.Location = New System.Drawing.Point(99, 30)
        Me.Button_Fukugou_Put.Name = "Button_Fukugou_Put"
        Me.Button_Fukugou_Put.Size = New System.Drawing.Size(98, 27)
        Me.Button_Fukugou_Put.TabIndex = 2
        Me.Button_Fukugou_Put.Text = "複合ﾃﾞｰﾀ保存"
        Me.Button_Fukugou_Put.UseVisualStyleBackColor = True
        '
        'Button_Fukugou_Get
        '
        Me.Button_Fukugou_Get.Enabled = False
        Me.Button_Fukugou_Get.Location = New System.Drawing.Point(99, 3)
        Me.Button_Fukugou_Get.Name = "Button_Fukugou_Get"
        Me.Button_Fukugou_Get.Size = New System.Drawing.Size(98, 27)
        Me.Button_Fukugou_Get.TabIndex = 1
        Me.Button_Fukugou_Get.Text = "複合ﾃﾞｰﾀ読込"
        Me.Button_Fukugou_Get.UseVisualStyleBackColor = True
        '
        'Button_Fukugou_List
        '
        Me.Button_Fukugou_List.Location = New System.Drawing.Point(-3, 3)
        Me.Button_Fukugou_List.Name = "Button_Fukugou_List"
        Me.Button_Fukugou_List.Size = New System.Drawing.Size(103, 54)
        Me.Button_Fukugou_List.TabIndex = 0
        Me.Button_Fukugou_List.Text = "複合ﾘｽﾄに追加"
        Me.Button_Fukugou_List.UseVisualStyleBackColor = True
        '
        'DataGridView301
        '
        Me.DataGridView301.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView301.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column301_1, Me.Column301_2, Me.Column301_3})
        Me.DataGridView301.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView301.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView301.Name = "DataGridView301"
        Me.DataGridView301.RowHeadersWidth = 45
        Me.DataGridView301.RowTemplate.Height = 21
        Me.DataGridView301.Size = New System.Drawing.Size(258, 360)
        Me.DataGridView301.TabIndex = 960
        '
        'Column301_1
        '
        Me.Column301_1.HeaderText = "複合ﾘｽﾄ"
        Me.Column301_1.Name = "Column301_1"
        Me.Column301_1.Width = 250
        '
        'Column301_2
        '
        Me.Column301_2.HeaderText = "○or×"
        Me.Column301_2.Name = "Column301_2"
        '
        'Column301_3
        '
        Me.Column301_3.HeaderText = "メモ"
        Me.Column301_3.Name = "Column301_3"
        Me.Column301_3.Width = 150
        '
        'DataGridView401
        '
        Me.DataGridView401.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView401.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn58, Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn62, Me.DataGridViewTextBoxColumn63, Me.DataGridViewTextBoxColumn64, Me.DataGridViewTextBoxColumn67})
        Me.DataGridView401.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView401.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView401.Name = "DataGridView401"
        Me.DataGridView401.RowHeadersWidth = 40
        Me.DataGridView401.RowTemplate.Height = 21
        Me.DataGridView401.Size = New System.Drawing.Size(487, 421)
        Me.DataGridView401.TabIndex = 962
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.HeaderText = "部位"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.Width = 60
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Width = 80
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Width = 140
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "摘要"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 170
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Width = 60
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.HeaderText = "係数"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 60
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.HeaderText = "拾い単位"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 60
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.Width = 200
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.SplitContainer15)
        Me.TabPage9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(755, 463)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "入力ﾃﾞｰﾀ登録・切換"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer15.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label_Data_Dir)
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer15.Panel1.Controls.Add(Me.Current_Data)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.Button_inputData_List)
        Me.SplitContainer15.Size = New System.Drawing.Size(749, 457)
        Me.SplitContainer15.SplitterDistance = 150
        Me.SplitContainer15.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "現在選択されているデータ ："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "入力データ フォルダー" & ChrW(&H3000) & "  " & ChrW(&H3000) & "："
        '
        'Label_Data_Dir
        '
        Me.Label_Data_Dir.AutoSize = True
        Me.Label_Data_Dir.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Data_Dir.ForeColor = System.Drawing.Color.Blue
        Me.Label_Data_Dir.Location = New System.Drawing.Point(172, 45)
        Me.Label_Data_Dir.Name = "Label_Data_Dir"
        Me.Label_Data_Dir.Size = New System.Drawing.Size(35, 12)
        Me.Label_Data_Dir.TabIndex = 3
        Me.Label_Data_Dir.Text = "*****"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(291, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "入力データリスト。  表の順に＜計算・出力＞されます。"
        '
        'Current_Data
        '
        Me.Current_Data.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Current_Data.ForeColor = System.Drawing.Color.Blue
        Me.Current_Data.Location = New System.Drawing.Point(16, 108)
        Me.Current_Data.Name = "Current_Data"
        Me.Current_Data.Size = New System.Drawing.Size(222, 19)
        Me.Current_Data.TabIndex = 10
        Me.Current_Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_inputData_List
        '
        Me.Button_inputData_List.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_inputData_List.Location = New System.Drawing.Point(16, 19)
        Me.Button_inputData_List.Name = "Button_inputData_List"
        Me.Button_inputData_List.Size = New System.Drawing.Size(296, 61)
        Me.Button_inputData_List.TabIndex = 3
        Me.Button_inputData_List.Text = "あらたに入力データリストに追加するデータを選択"
        Me.Button_inputData_List.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.List_mas)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer18)
        Me.SplitContainer4.Size = New System.Drawing.Size(155, 667)
        Me.SplitContainer4.SplitterDistance = 463
        Me.SplitContainer4.TabIndex = 0
        '
        'List_mas
        '
        Me.List_mas.BackColor = System.Drawing.SystemColors.Window
        Me.List_mas.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_mas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_mas.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_mas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_mas.ItemHeight = 12
        Me.List_mas.Location = New System.Drawing.Point(0, 0)
        Me.List_mas.Name = "List_mas"
        Me.List_mas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_mas.Size = New System.Drawing.Size(155, 463)
        Me.List_mas.TabIndex = 348
        '
        'SplitContainer18
        '
        Me.SplitContainer18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer18.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer18.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer18.Name = "SplitContainer18"
        Me.SplitContainer18.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer18.Panel1
        '
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label_Add_koumoku)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button_up)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button_dn)
        '
        'SplitContainer18.Panel2
        '
        Me.SplitContainer18.Panel2.Controls.Add(Me.Button_Tategu_hen)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Button_Tategu_List)
        Me.SplitContainer18.Size = New System.Drawing.Size(155, 200)
        Me.SplitContainer18.SplitterDistance = 61
        Me.SplitContainer18.TabIndex = 0
        '
        'Label_Add_koumoku
        '
        Me.Label_Add_koumoku.AutoSize = True
        Me.Label_Add_koumoku.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Add_koumoku.Location = New System.Drawing.Point(86, 9)
        Me.Label_Add_koumoku.Name = "Label_Add_koumoku"
        Me.Label_Add_koumoku.Size = New System.Drawing.Size(49, 12)
        Me.Label_Add_koumoku.TabIndex = 0
        Me.Label_Add_koumoku.Text = "ﾒｯｾｰｼﾞ"
        '
        'Button_up
        '
        Me.Button_up.Location = New System.Drawing.Point(12, 3)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(59, 24)
        Me.Button_up.TabIndex = 1
        Me.Button_up.Text = "▲"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'Button_dn
        '
        Me.Button_dn.Location = New System.Drawing.Point(12, 33)
        Me.Button_dn.Name = "Button_dn"
        Me.Button_dn.Size = New System.Drawing.Size(59, 24)
        Me.Button_dn.TabIndex = 2
        Me.Button_dn.Text = "▼"
        Me.Button_dn.UseVisualStyleBackColor = True
        '
        'Button_Tategu_hen
        '
        Me.Button_Tategu_hen.Enabled = False
        Me.Button_Tategu_hen.Location = New System.Drawing.Point(17, 50)
        Me.Button_Tategu_hen.Name = "Button_Tategu_hen"
        Me.Button_Tategu_hen.Size = New System.Drawing.Size(126, 21)
        Me.Button_Tategu_hen.TabIndex = 1
        Me.Button_Tategu_hen.Text = "建具変数計算式作成"
        Me.Button_Tategu_hen.UseVisualStyleBackColor = False
        '
        'Button_Tategu_List
        '
        Me.Button_Tategu_List.Enabled = False
        Me.Button_Tategu_List.Location = New System.Drawing.Point(17, 14)
        Me.Button_Tategu_List.Name = "Button_Tategu_List"
        Me.Button_Tategu_List.Size = New System.Drawing.Size(126, 21)
        Me.Button_Tategu_List.TabIndex = 0
        Me.Button_Tategu_List.Text = "一括再計算"
        Me.Button_Tategu_List.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加2ToolStripMenuItem, Me.ToolStripSeparator2, Me.行コピー2ToolStripMenuItem, Me.行貼付け2ToolStripMenuItem, Me.ToolStripSeparator3, Me.行削除2ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(146, 104)
        '
        '行追加2ToolStripMenuItem
        '
        Me.行追加2ToolStripMenuItem.Name = "行追加2ToolStripMenuItem"
        Me.行追加2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加2ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー2ToolStripMenuItem
        '
        Me.行コピー2ToolStripMenuItem.Name = "行コピー2ToolStripMenuItem"
        Me.行コピー2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー2ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け2ToolStripMenuItem
        '
        Me.行貼付け2ToolStripMenuItem.Name = "行貼付け2ToolStripMenuItem"
        Me.行貼付け2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け2ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(142, 6)
        '
        '行削除2ToolStripMenuItem
        '
        Me.行削除2ToolStripMenuItem.Name = "行削除2ToolStripMenuItem"
        Me.行削除2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除2ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.追加ToolStripMenuItem, Me.ToolStripMenuItem3, Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripSeparator4, Me.削除ToolStripMenuItem, Me.ToolStripMenuItem2, Me.OnoffToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(176, 132)
        '
        '追加ToolStripMenuItem
        '
        Me.追加ToolStripMenuItem.Name = "追加ToolStripMenuItem"
        Me.追加ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.追加ToolStripMenuItem.Text = "区分行追加"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(172, 6)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.コピーToolStripMenuItem.Text = "区分行コピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.貼付けToolStripMenuItem.Text = "区分行貼付け(上書)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(172, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.削除ToolStripMenuItem.Text = "区分行切取り"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 6)
        '
        'OnoffToolStripMenuItem
        '
        Me.OnoffToolStripMenuItem.Name = "OnoffToolStripMenuItem"
        Me.OnoffToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OnoffToolStripMenuItem.Text = "× on/off"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip201
        '
        Me.ContextMenuStrip201.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行貼付201ToolStripMenuItem, Me.ToolStripSeparator6, Me.行ｸﾘｱ201ToolStripMenuItem})
        Me.ContextMenuStrip201.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip201.Size = New System.Drawing.Size(111, 54)
        '
        '行貼付201ToolStripMenuItem
        '
        Me.行貼付201ToolStripMenuItem.Name = "行貼付201ToolStripMenuItem"
        Me.行貼付201ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.行貼付201ToolStripMenuItem.Text = "行貼付"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(107, 6)
        '
        '行ｸﾘｱ201ToolStripMenuItem
        '
        Me.行ｸﾘｱ201ToolStripMenuItem.Name = "行ｸﾘｱ201ToolStripMenuItem"
        Me.行ｸﾘｱ201ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.行ｸﾘｱ201ToolStripMenuItem.Text = "行ｸﾘｱ"
        '
        'ContextMenuStrip301
        '
        Me.ContextMenuStrip301.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加301ToolStripMenuItem, Me.ToolStripSeparator5, Me.行コピー301ToolStripMenuItem, Me.行貼付け301ToolStripMenuItem, Me.ToolStripSeparator7, Me.行削除301ToolStripMenuItem})
        Me.ContextMenuStrip301.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip301.Size = New System.Drawing.Size(146, 104)
        '
        '行追加301ToolStripMenuItem
        '
        Me.行追加301ToolStripMenuItem.Name = "行追加301ToolStripMenuItem"
        Me.行追加301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加301ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー301ToolStripMenuItem
        '
        Me.行コピー301ToolStripMenuItem.Name = "行コピー301ToolStripMenuItem"
        Me.行コピー301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー301ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け301ToolStripMenuItem
        '
        Me.行貼付け301ToolStripMenuItem.Name = "行貼付け301ToolStripMenuItem"
        Me.行貼付け301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け301ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(142, 6)
        '
        '行削除301ToolStripMenuItem
        '
        Me.行削除301ToolStripMenuItem.Name = "行削除301ToolStripMenuItem"
        Me.行削除301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除301ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'OpenFileDialog301
        '
        Me.OpenFileDialog301.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStrip401
        '
        Me.ContextMenuStrip401.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加401ToolStripMenuItem, Me.ToolStripSeparator8, Me.行コピー401ToolStripMenuItem, Me.行貼付け401ToolStripMenuItem, Me.ToolStripSeparator9, Me.行削除401ToolStripMenuItem})
        Me.ContextMenuStrip401.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip401.Size = New System.Drawing.Size(146, 104)
        '
        '行追加401ToolStripMenuItem
        '
        Me.行追加401ToolStripMenuItem.Name = "行追加401ToolStripMenuItem"
        Me.行追加401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加401ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー401ToolStripMenuItem
        '
        Me.行コピー401ToolStripMenuItem.Name = "行コピー401ToolStripMenuItem"
        Me.行コピー401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー401ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け401ToolStripMenuItem
        '
        Me.行貼付け401ToolStripMenuItem.Name = "行貼付け401ToolStripMenuItem"
        Me.行貼付け401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け401ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(142, 6)
        '
        '行削除401ToolStripMenuItem
        '
        Me.行削除401ToolStripMenuItem.Name = "行削除401ToolStripMenuItem"
        Me.行削除401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除401ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'OpenFileDialog501
        '
        Me.OpenFileDialog501.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip501
        '
        Me.ContextMenuStrip501.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加501ToolStripMenuItem, Me.ToolStripSeparator10, Me.行コピー501ToolStripMenuItem, Me.行貼付け501ToolStripMenuItem, Me.ToolStripSeparator11, Me.行削除501ToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.データ読込みToolStripMenuItem})
        Me.ContextMenuStrip501.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip501.Size = New System.Drawing.Size(160, 138)
        '
        '行追加501ToolStripMenuItem
        '
        Me.行追加501ToolStripMenuItem.Name = "行追加501ToolStripMenuItem"
        Me.行追加501ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.行追加501ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(156, 6)
        '
        '行コピー501ToolStripMenuItem
        '
        Me.行コピー501ToolStripMenuItem.Name = "行コピー501ToolStripMenuItem"
        Me.行コピー501ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.行コピー501ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け501ToolStripMenuItem
        '
        Me.行貼付け501ToolStripMenuItem.Name = "行貼付け501ToolStripMenuItem"
        Me.行貼付け501ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.行貼付け501ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(156, 6)
        '
        '行削除501ToolStripMenuItem
        '
        Me.行削除501ToolStripMenuItem.Name = "行削除501ToolStripMenuItem"
        Me.行削除501ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.行削除501ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(156, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(156, 6)
        '
        'データ読込みToolStripMenuItem
        '
        Me.データ読込みToolStripMenuItem.Name = "データ読込みToolStripMenuItem"
        Me.データ読込みToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.データ読込みToolStripMenuItem.Text = "入力データ読込み"
        '
        'Form_Manual_Naisou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1327, 667)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Manual_Naisou"
        Me.Text = "数量算出書入力"
        Me.ContextMenuStrip100.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        Me.SplitContainer10.Panel2.PerformLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer19.Panel1.ResumeLayout(False)
        Me.SplitContainer19.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer19.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView102, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridView103, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridView104, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DataGridView105, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel1.PerformLayout()
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        CType(Me.DataGridView201, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel1.PerformLayout()
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView401, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        Me.SplitContainer15.Panel1.PerformLayout()
        Me.SplitContainer15.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer18.Panel1.ResumeLayout(False)
        Me.SplitContainer18.Panel1.PerformLayout()
        Me.SplitContainer18.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer18.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip201.ResumeLayout(False)
        Me.ContextMenuStrip301.ResumeLayout(False)
        Me.ContextMenuStrip401.ResumeLayout(False)
        Me.ContextMenuStrip501.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
