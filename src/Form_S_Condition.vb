' Edits the steel member conditions for one data folder across four tabs: a column grid, a beam
' grid, an other-conditions grid, and a per-layer fireproofing table, Tai_View. Load prepares the
' grids and checks the masters, then fills the cells from values gathered by Get_S_Condition.
' Closing writes every grid back to S_Condition.dat as separator-joined lines through Put_Data.
' Entering a cell records its coordinates in that grid's Cell_X/Cell_Y fields and fills the shared
' List_mas with the allowed choices; clicking a list entry writes it into the remembered cell of
' the grid on the active tab. A right-click menu on Tai_View inserts, copies, pastes and deletes
' rows through the Tai_Select_y buffer.
Option Explicit On
Imports System
Imports System.Windows.Forms

Public Class Form_S_Condition
    ''' <summary>
    ''' Title used in the window caption and in every message box this form shows.
    ''' </summary>
    Private Taitol As String = "Ｓ部材条件"

    ''' <summary>
    ''' Result of the last message box, shared by the paste and delete handlers; it is compared
    ''' against MsgBoxResult values, whose numbers match DialogResult's.
    ''' </summary>
    Private ans As MsgBoxResult
    ''' <summary>
    ''' Message text for popups; several methods declare a local smsg that hides this field inside
    ''' them.
    ''' </summary>
    Private smsg As String = ""
    Private kek As Double
    Private smst As String

    ''' <summary>
    ''' Full path of S_Condition.dat in Data_Dir, set in Load and written by Put_Data.
    ''' </summary>
    Private Data_path As String
    Private DataGrid_pos As String
    ''' <summary>
    ''' Set only after the masters check out and Get_Data has filled the grids; FormClosed saves
    ''' only when this is True, so a failed load never overwrites the data file with empty grids.
    ''' </summary>
    Private Data_loaded As Boolean = False


    ''' <summary>
    ''' Grid1_Col_n and Grid1_Row_n are last indexes, not counts: loops run 0 To n, so 4 means five
    ''' columns and RowCount becomes 13 + 1 = 14.
    ''' </summary>
    Private Grid1_Col_n As Int16 = 4
    Private Grid1_Row_n As Int16 = 13

    ''' <summary>
    ''' Cell last entered in DataGridView1, set in its CellEnter handler; List_mas_Click uses it as
    ''' the target for a chosen entry. Each grid keeps its own pair.
    ''' </summary>
    Private Grid1_Cell_X As Integer
    Private Grid1_Cell_Y As Integer

    ''' <summary>
    ''' Same last-index rule: five columns and 5 + 1 = 6 rows for DataGridView2.
    ''' </summary>
    Private Grid2_Col_n As Int16 = 4
    Private Grid2_Row_n As Int16 = 5

    Private Grid2_Cell_X As Integer
    Private Grid2_Cell_Y As Integer

    ''' <summary>
    ''' Last indexes for DataGridView3: five columns and 7 + 1 = 8 rows.
    ''' </summary>
    Private Grid3_Col_n As Int16 = 4
    Private Grid3_Row_n As Int16 = 7

    Private Grid3_Cell_X As Integer
    Private Grid3_Cell_Y As Integer

    ''' <summary>
    ''' Last column index of Tai_View, so every loop over its columns covers ten columns, 0 through
    ''' 9.
    ''' </summary>
    Private Tai_Col_n As Int16 = 9
    ''' <summary>
    ''' Number of rows held in Tai_Select_y, set by copy or delete and checked by paste; zero or
    ''' less means there is nothing to paste.
    ''' </summary>
    Private Tai_Select_n As Integer

    ''' <summary>
    ''' Row buffer indexed (column, row) and sized Tai_Col_n by Tai_Select_n, so it has one spare
    ''' slot in each dimension beyond the rows actually filled.
    ''' </summary>
    Private Tai_Select_y(,) As String
    ''' <summary>
    ''' Tai_View's last-entered cell, the target for list choices on the fireproofing tab; paste
    ''' takes its insert point from CurrentCell instead.
    ''' </summary>
    Private Tai_Cell_X As Integer
    Private Tai_Cell_Y As Integer

    ''' <summary>
    ''' Last index into you_kig; 17 gives eighteen welding codes.
    ''' </summary>
    Private you_kig_n As Integer
    Private you_kig() As String
    Private List_pos As Int16 = 0

    ''' <summary>
    ''' Order matters here. The welding codes and master lookups run before grid formatting, and the
    ''' grids are loaded only when mas_msg comes back blank.
    ''' </summary>
    Private Sub Form_S_Condition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Visible = True
        ' Caption shows the title, the data folder and, in the brackets, Data_Nam.
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        ' IME off, so keyboard entry goes into the grids directly, without Japanese conversion.
        ImeMode = Windows.Forms.ImeMode.Off


        Menu_Rock_On()

        'デ－タパス設定
        Data_path = Data_Dir + "\S_Condition.dat"
        ' Collects master-check text from the lookup calls below; any non-blank result blocks
        ' loading.
        Dim mas_msg As String = ""

        '溶接記号格納
        you_kig_n = 17
        ' ReDim with upper bound you_kig_n gives indexes 0 to 17, matching the eighteen
        ' assignments below and the 0 To you_kig_n loops that list them.
        ReDim you_kig(you_kig_n)
        you_kig(0) = "HB1"
        you_kig(1) = "AB1"
        you_kig(2) = "HB2"
        you_kig(3) = "AB2"
        you_kig(4) = "HT1"
        you_kig(5) = "AT1"
        you_kig(6) = "HT2"
        you_kig(7) = "AT2"

        you_kig(8) = "HL1"
        you_kig(9) = "AL1"
        you_kig(10) = "HL2"
        you_kig(11) = "AL2"

        you_kig(12) = "F2"

        you_kig(13) = "P1"
        you_kig(14) = "P2"

        you_kig(15) = "FL1"
        you_kig(16) = "FL2"
        you_kig(17) = "FL3"


        Get_Steel_Zsyu_Add(mas_msg)

        Get_rc_vol_Z()

        ' Formatting must come before Get_Data because it sets the RowCount values the loader
        ' indexes into; Item(x, y) on a row that does not exist throws.
        Call Set_DataGrid_Format()

        ' mas_msg has passed through both master calls; whatever text it holds now decides which
        ' branch runs.
        Call Set_SKutai_master(mas_msg)
        ' A non-blank mas_msg is shown to the user and Data_loaded stays False, so the grids stay
        ' empty and nothing is saved on close.
        If Len(Trim(mas_msg)) > 0 Then
            smsg = mas_msg & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Call Get_Data()
            ' Records that the grids hold loaded values, which enables saving in FormClosed.
            Data_loaded = True
            Label_mes.Text = ""

            ' These items are added after Get_Data has already set Combo_taika.Text, so the saved
            ' text shows even if it matches neither item.
            Combo_taika.Items.Add("被覆面に錆止めなし")
            Combo_taika.Items.Add("被覆面に錆止めする")


        End If

    End Sub
    ''' <summary>
    ''' Saves on close, however the form is closed, once the saved values have been loaded, so the data
    ''' file reflects the grids as they stand. Menu_Rock_Off pairs with Menu_Rock_On in Load.
    ''' </summary>
    Private Sub Form_S_Condition_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If Data_loaded Then Call Put_Data()
        Call Menu_Rock_Off()

    End Sub

    ''' <summary>
    ''' Sets up all four grids: no sorting, centred text, row counts and row header labels. Cells
    ''' that take no input are painted SystemColors.Control, so only the cells Get_Data fills stand
    ''' out. Each colouring loop covers one row range and the columns beyond that row's inputs; for
    ''' example, rows 3 and 4 are painted from column 3, which leaves columns 0 to 2 for the three
    ''' diaphragm values.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        Dim i, j As Int16

        For i = 0 To Grid1_Col_n Step 1
            ' Sorting is off because each row's meaning is fixed by its index; a sort would move
            ' values under the wrong header and into the wrong file line.
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        '項目共通設定

        '行数設定
        DataGridView1.RowCount = Grid1_Row_n + 1

        '見出し設定
        DataGridView1.Rows(0).HeaderCell.Value = "● 端部の溶接　ﾌﾗﾝｼﾞ"
        DataGridView1.Rows(1).HeaderCell.Value = "　  　　〃　　　ｳｪﾌﾞ"
        DataGridView1.Rows(2).HeaderCell.Value = "● ﾀﾞｲﾔﾌﾗﾑ計算条件"
        DataGridView1.Rows(3).HeaderCell.Value = "　　　 通しﾀﾞｲﾔ条件"
        DataGridView1.Rows(4).HeaderCell.Value = "　　　 　　    出"
        DataGridView1.Rows(5).HeaderCell.Value = "　　　 　　　　材質"
        DataGridView1.Rows(6).HeaderCell.Value = "　　　 内ﾀﾞｲﾔ条件"
        DataGridView1.Rows(7).HeaderCell.Value = "　　　　　　　 溶接"
        DataGridView1.Rows(8).HeaderCell.Value = "　　　　　　　 材質"

        DataGridView1.Rows(9).HeaderCell.Value = "● ﾌﾞﾗｯｹｯﾄの集計部位"
        DataGridView1.Rows(10).HeaderCell.Value = "● 柱の実長計算方法"
        DataGridView1.Rows(11).HeaderCell.Value = "● 柱表面処理"
        DataGridView1.Rows(12).HeaderCell.Value = "● ×柱耐火被覆(別途指定)"


        '全設定
        For i = 0 To Grid1_Col_n Step 1
            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' Rows 0 and 1 take a single welding code in column 0, so columns 1 to 4 are greyed.
        For j = 0 To 1 Step 1
            For i = 1 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        ' Row 2 keeps columns 0 to 2 for the diaphragm rule and the maximum and minimum plate
        ' thickness.
        For j = 2 To 2 Step 1
            For i = 3 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        For j = 3 To 4 Step 1
            For i = 3 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        ' Row 5 holds only the through-diaphragm material in column 0.
        For j = 5 To 5 Step 1
            For i = 1 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        For j = 6 To 6 Step 1
            For i = 3 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        ' Rows 7 to 10 likewise take one value each, in column 0.
        For j = 7 To 10 Step 1
            For i = 1 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        ' Row 11 uses columns 0 and 1: surface treatment type and position.
        For j = 11 To 11 Step 1
            For i = 2 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j

        ' Row 12 is greyed across every column, column 0 included, although Get_Data still writes
        ' four values into it.
        For j = 12 To 12 Step 1
            For i = 0 To Grid1_Col_n Step 1
                DataGridView1.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j


        'グリッド２

        For i = 0 To Grid2_Col_n Step 1
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        '項目共通設定


        '行数設定
        DataGridView2.RowCount = Grid2_Row_n + 1

        '見出し設定
        DataGridView2.Rows(0).HeaderCell.Value = "● 梁ﾌﾗﾝｼﾞの溶接"
        DataGridView2.Rows(1).HeaderCell.Value = "● 梁ｳｪﾌﾞ の溶接"
        DataGridView2.Rows(2).HeaderCell.Value = "● 梁現場継手位置"
        DataGridView2.Rows(3).HeaderCell.Value = "● 梁表面処理"
        DataGridView2.Rows(4).HeaderCell.Value = "● ×梁耐火被覆(別途指定)"

        '全設定
        For i = 0 To Grid2_Col_n Step 1
            DataGridView2.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' The beam flange row keeps columns 0 and 1 for the B-type and T-type joint welds; the web
        ' row below keeps only column 0.
        For j = 0 To 0 Step 1
            For i = 2 To Grid2_Col_n Step 1
                DataGridView2.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 1 To 1 Step 1
            For i = 1 To Grid2_Col_n Step 1
                DataGridView2.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 2 To 2 Step 1
            For i = 2 To Grid2_Col_n Step 1
                DataGridView2.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 3 To 3 Step 1
            For i = 2 To Grid2_Col_n Step 1
                DataGridView2.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 4 To 4 Step 1
            For i = 0 To Grid2_Col_n Step 1

            Next i
        Next j

        'グリッド３

        With Tai_View
            ' Tai_View gets no RowCount here; its rows are added by Get_Data, one for each named
            ' layer.
            For i = 0 To Tai_Col_n Step 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next i
        End With


        With Tai_View
            For i = 0 To Tai_Col_n Step 1
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next i
            ' Colour bands follow the data layout: column 0 is the layer name, 1 to 4 the
            ' column-side values, and 5 to 8 the beam-side values.
            .Columns(0).DefaultCellStyle.BackColor = System.Drawing.Color.LightYellow
            For i = 1 To 4 Step 1
                .Columns(i).DefaultCellStyle.BackColor = System.Drawing.Color.LightBlue
            Next i
            For i = 5 To Tai_Col_n - 1 Step 1
                .Columns(i).DefaultCellStyle.BackColor = System.Drawing.Color.LightCyan
            Next i

            ' Columns 2 and 6, the covering form, are then repainted grey; their list offers a
            ' single fixed choice.
            .Columns(2).DefaultCellStyle.BackColor = System.Drawing.Color.Gray
            .Columns(6).DefaultCellStyle.BackColor = System.Drawing.Color.Gray
        End With

        'グリッド4
        For i = 0 To Grid3_Col_n Step 1
            DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView3.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        '項目共通設定

        '行数設定
        DataGridView3.RowCount = Grid3_Row_n + 1

        '見出し設定
        DataGridView3.Rows(0).HeaderCell.Value = "●ﾋﾞﾙﾄ材の計算条件"
        DataGridView3.Rows(1).HeaderCell.Value = "●亜鉛めっきの場合（柱+ﾌﾞﾗｹｯﾄ）"
        DataGridView3.Rows(2).HeaderCell.Value = "●亜鉛めっきの場合（大梁中央）"
        DataGridView3.Rows(3).HeaderCell.Value = "●亜鉛めっきの場合（小梁）"
        DataGridView3.Rows(4).HeaderCell.Value = "●亜鉛めっきの場合（継手PL）"
        DataGridView3.Rows(5).HeaderCell.Value = "●重量単位･計算有効桁"
        DataGridView3.Rows(6).HeaderCell.Value = "●ﾎﾞﾙﾄ取合補修"

        ' Column 0 of rows 1 to 3 is greyed because those galvanizing items are set per member;
        ' entering them only shows a notice.
        DataGridView3.Item(0, 1).Style.BackColor = SystemColors.Control
        DataGridView3.Item(0, 2).Style.BackColor = SystemColors.Control
        DataGridView3.Item(0, 3).Style.BackColor = SystemColors.Control
        ' Row 6 keeps columns 0 to 2 for the repair flag and the general and galvanized repair
        ' items.
        DataGridView3.Item(3, 6).Style.BackColor = SystemColors.Control
        DataGridView3.Item(4, 6).Style.BackColor = SystemColors.Control

        '全設定
        For i = 0 To Grid3_Col_n Step 1
            DataGridView3.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        For j = 0 To 0 Step 1
            For i = 2 To Grid3_Col_n Step 1
                DataGridView3.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 1 To 3 Step 1
            For i = 0 To Grid3_Col_n Step 1
                DataGridView3.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        ' Row 4 (joint plates) leaves only column 0 open, and row 5 leaves columns 0 and 1 for the
        ' weight unit and the digit count.
        For j = 4 To 4 Step 1
            For i = 1 To Grid3_Col_n Step 1
                DataGridView3.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j
        For j = 5 To 5 Step 1
            For i = 2 To Grid3_Col_n Step 1
                DataGridView3.Item(i, j).Style.BackColor = SystemColors.Control
            Next i
        Next j


    End Sub

    ''' <summary>
    ''' Calls Get_S_Condition, then copies the condition variables it leaves behind into fixed
    ''' cells. Item takes (column, row), so Item(1, 2) is row 2's maximum diaphragm thickness.
    ''' Put_Data reads the same cells back in row order.
    ''' </summary>
    Private Sub Get_Data()

        Dim smsg As String
        Dim mas_clm_n As Integer
        Dim i, j As Int16


        'S部材条件取得
        Get_S_Condition()

        '柱条件
        DataGridView1.Item(0, 0).Value = Scj_you_f
        DataGridView1.Item(0, 1).Value = Scj_you_w
        DataGridView1.Item(0, 2).Value = Scj_dai_jyo
        DataGridView1.Item(1, 2).Value = Scj_dai_max_atu
        DataGridView1.Item(2, 2).Value = Scj_dai_min_atu
        DataGridView1.Item(0, 3).Value = Scj_dai_soto_jy0
        DataGridView1.Item(1, 3).Value = Scj_dai_soto_jy1
        DataGridView1.Item(2, 3).Value = Scj_dai_soto_jy2
        DataGridView1.Item(0, 4).Value = Scj_dai_soto_de1
        DataGridView1.Item(1, 4).Value = Scj_dai_soto_dej
        DataGridView1.Item(2, 4).Value = Scj_dai_soto_de2
        DataGridView1.Item(0, 5).Value = Scj_dai_soto_zai
        DataGridView1.Item(0, 6).Value = Scj_dai_uch_jy1
        DataGridView1.Item(1, 6).Value = Scj_dai_uch_jy2
        DataGridView1.Item(2, 6).Value = Scj_dai_uch_jy3
        DataGridView1.Item(0, 7).Value = Scj_dai_uch_you
        DataGridView1.Item(0, 8).Value = Scj_dai_uch_zai
        DataGridView1.Item(0, 9).Value = Scj_brc_bui
        DataGridView1.Item(0, 10).Value = Scj_col_length
        DataGridView1.Item(0, 11).Value = Scj_hyo_jy1
        DataGridView1.Item(1, 11).Value = Scj_hyo_jy2
        DataGridView1.Item(0, 12).Value = Scj_tai_jy1
        DataGridView1.Item(1, 12).Value = Scj_tai_jy2
        DataGridView1.Item(2, 12).Value = Scj_tai_jy3
        DataGridView1.Item(3, 12).Value = Scj_tai_jy4

        '梁条件

        DataGridView2.Item(0, 0).Value = Sgj_you_fb
        DataGridView2.Item(1, 0).Value = Sgj_you_ft
        DataGridView2.Item(0, 1).Value = Sgj_you_w
        DataGridView2.Item(0, 2).Value = Sgj_jnt_typ
        DataGridView2.Item(1, 2).Value = Sgj_jnt_len

        DataGridView2.Item(0, 3).Value = Sgj_hyo_jy1
        DataGridView2.Item(1, 3).Value = Sgj_hyo_jy2
        DataGridView2.Item(0, 4).Value = Sgj_tai_jy1
        DataGridView2.Item(1, 4).Value = Sgj_tai_jy2
        DataGridView2.Item(2, 4).Value = Sgj_tai_jy3
        DataGridView2.Item(3, 4).Value = Sgj_tai_jy4

        '耐火被覆配置条件


        Combo_taika.Text = Sj_taika_sabi
        tai_Clr.Text = Sj_taika_cler

        ' k is the next free Tai_View row. Layer entries with a blank name are skipped, so the
        ' rows are packed; if only indexes 1 and 3 have names, they become rows 0 and 1.
        Dim k As Int16 = 0
        For i = 0 To rc_vol_Z_n Step 1
            If Len(Trim(Scj_tai_znm(i))) > 0 Then
                ' The row is added before the Item writes because index k must exist; each new row
                ' starts empty.
                Tai_View.Rows.Add()
                Tai_View.Item(0, k).Value = Scj_tai_znm(i)
                Tai_View.Item(1, k).Value = Scj_tai_kom(i)
                Tai_View.Item(2, k).Value = Scj_tai_kei(i)
                Tai_View.Item(3, k).Value = Scj_tai_pos(i)
                Tai_View.Item(4, k).Value = Scj_tai_clr(i)

                Tai_View.Item(5, k).Value = Sgj_tai_kom(i)
                Tai_View.Item(6, k).Value = Sgj_tai_kei(i)
                Tai_View.Item(7, k).Value = Sgj_tai_pos(i)
                Tai_View.Item(8, k).Value = Sgj_tai_clr(i)

                k = k + 1
            End If
        Next i

        'その他の条件
        DataGridView3.Item(0, 0).Value = Sels_bh_hou
        DataGridView3.Item(1, 0).Value = Sels_bh_you
        DataGridView3.Item(0, 1).Value = Sels_mek_col
        DataGridView3.Item(0, 2).Value = Sels_mek_gir
        DataGridView3.Item(0, 3).Value = Sels_mek_cbe
        DataGridView3.Item(0, 4).Value = Sels_mek_jpl
        ' Row 5 holds the weight unit in column 0 and the digit count in column 1.
        DataGridView3.Item(0, 5).Value = Sels_wei_tan
        DataGridView3.Item(1, 5).Value = Sels_wei_ket
        DataGridView3.Item(0, 6).Value = Sels_blt_flg
        DataGridView3.Item(1, 6).Value = Sels_blt_ipn
        DataGridView3.Item(2, 6).Value = Sels_blt_mek

    End Sub
    ''' <summary>
    ''' Rewrites the data file from the grids. OpenMode.Output truncates it; then each grid row
    ''' becomes one line of category, item label and four cell values joined by Ele_k. These are
    ''' followed by the coating line and one line per named Tai_View row. An empty cell joins as an
    ''' empty field, so every grid line keeps the same field count.
    ''' </summary>
    Private Sub Put_Data()

        Dim smsg As String = ""
        Dim pass As String
        Dim i, j As Int16

        'デ－タファイルオープン
        FileOpen(11, Data_path, OpenMode.Output)

        '*********************************
        '鉄骨柱条件
        '*********************************
        Dim cata As String

        '柱条件
        '項目設定
        cata = "鉄骨柱条件"

        ' The loop index picks both the label and the grid row, so each label is written with the
        ' values from that same row.
        For i = 0 To Grid1_Row_n Step 1
            Select Case i
                Case 0
                    smsg = "ﾌﾗﾝｼﾞ溶接"
                Case 1
                    smsg = "ｳｪﾌﾞ溶接"
                Case 2
                    smsg = "ﾀﾞｲﾔﾌﾗﾑ条件"
                Case 3
                    smsg = "通しﾀﾞｲﾔ条件"
                Case 4
                    smsg = "通しﾀﾞｲﾔ出"
                Case 5
                    smsg = "通しﾀﾞｲﾔ材質"
                Case 6
                    smsg = "内ﾀﾞｲﾔ条件"
                Case 7
                    smsg = "内ﾀﾞｲﾔ溶接"
                Case 8
                    smsg = "内ﾀﾞｲﾔ材質"
                Case 9
                    smsg = "ﾌﾞﾗｹｯﾄ部位"
                Case 10
                    smsg = "柱実長計算"
                Case 11
                    smsg = "柱表面処理"
                Case 12
                    smsg = "柱耐火被覆"
            End Select
            ' Line shape: category, label, then columns 0 to 3; column 4 is never written.
            smsg = cata & Ele_k & smsg
            smsg = smsg & Ele_k & DataGridView1.Item(0, i).Value
            smsg = smsg & Ele_k & DataGridView1.Item(1, i).Value
            smsg = smsg & Ele_k & DataGridView1.Item(2, i).Value
            smsg = smsg & Ele_k & DataGridView1.Item(3, i).Value

            PrintLine(11, smsg)

        Next i

        '*********************************
        '鉄骨梁条件
        '*********************************
        Dim cata_np As String

        '梁条件
        '項目設定
        cata = "鉄骨梁条件"

        For i = 0 To Grid2_Row_n Step 1
            Select Case i
                Case 0
                    smsg = "ﾌﾗﾝｼﾞ溶接"
                Case 1
                    smsg = "ｳｪﾌﾞ溶接"
                Case 2
                    smsg = "現場継手"
                Case 3
                    smsg = "梁表面処理"
                Case 4
                    smsg = "梁耐火被覆"
            End Select


            smsg = cata & Ele_k & smsg
            smsg = smsg & Ele_k & DataGridView2.Item(0, i).Value
            smsg = smsg & Ele_k & DataGridView2.Item(1, i).Value
            smsg = smsg & Ele_k & DataGridView2.Item(2, i).Value
            smsg = smsg & Ele_k & DataGridView2.Item(3, i).Value
            PrintLine(11, smsg)

        Next i

        '************************************
        'その他の鉄骨条件
        '************************************
        '項目設定
        cata = "鉄骨その他条件"

        For i = 0 To Grid3_Row_n Step 1
            Select Case i
                Case 0
                    smsg = "ﾋﾞﾙﾄ材条件"
                Case 1
                    smsg = "亜鉛めっき（柱）"
                Case 2
                    smsg = "亜鉛めっき（大梁）"
                Case 3
                    smsg = "亜鉛めっき（小梁）"
                Case 4
                    smsg = "亜鉛めっき（継手PL）"
                Case 5
                    smsg = "重量単位･計算有効桁"
                Case 6
                    smsg = "ﾎﾞﾙﾄ取付部補修"

            End Select
            smsg = cata & Ele_k & smsg
            smsg = smsg & Ele_k & DataGridView3.Item(0, i).Value
            smsg = smsg & Ele_k & DataGridView3.Item(1, i).Value
            smsg = smsg & Ele_k & DataGridView3.Item(2, i).Value
            smsg = smsg & Ele_k & DataGridView3.Item(3, i).Value
            PrintLine(11, smsg)

        Next i

        '*************************
        '鉄骨耐火被覆条件
        '**************************
        cata = "耐火被覆面錆止"

        ' One line carries both fireproofing tab settings: the coating choice and the clearance
        ' text.
        smsg = cata & Ele_k & Combo_taika.Text & Ele_k & tai_Clr.Text
        PrintLine(11, smsg)

        cata = "耐火被覆"
        ' Rows with a blank layer name are dropped, matching the skip in Get_Data; each kept row
        ' writes all ten columns, 0 through Tai_Col_n, trimmed.
        For i = 0 To Tai_View.RowCount - 1 Step 1
            If Len(Trim(Tai_View.Item(0, i).Value)) > 0 Then
                smsg = cata
                For j = 0 To Tai_Col_n Step 1
                    smsg = smsg & Ele_k & Trim(Tai_View.Item(j, i).Value)
                Next j
                PrintLine(11, smsg)
            End If

        Next i

        '******************************
        'ファイルクローズ
        '******************************
        FileClose(11)

    End Sub

    ''' <summary>
    ''' Remembers the entered cell for List_mas_Click and rebuilds List_mas and the prompt to suit
    ''' it. Cells with no branch, such as greyed ones, leave the list empty and the prompt blank.
    ''' Some choices are single fixed values, for instance 40 for the maximum plate thickness;
    ''' welding codes, materials and master items come from the shared fill methods.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        Grid1_Cell_X = DataGridView1.CurrentCellAddress.X
        Grid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        DataGridView1.ImeMode = ImeMode.Off

        List_mas.Items.Clear()
        Label_mes.Text = ""

        If Grid1_Cell_X = 0 And Grid1_Cell_Y = 0 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "柱ﾌﾗﾝｼﾞの溶接ﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 1 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "柱ｳｪﾌﾞの溶接ﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 2 Then
            List_mas.Items.Add("全て通しﾀﾞｲﾔ")
            List_mas.Items.Add("外側通しﾀﾞｲﾔ,その他内ﾀﾞｲﾔ")
            Label_mes.Text = "ﾀﾞｲﾔﾌﾗﾑの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 2 Then
            List_mas.Items.Add("40")
            Label_mes.Text = "ﾀﾞｲﾔﾌﾗﾑの自動計算する最大PL厚をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 2 And Grid1_Cell_Y = 2 Then
            List_mas.Items.Add("19")
            Label_mes.Text = "ﾀﾞｲﾔﾌﾗﾑの自動計算する最小PL厚をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 3 Then
            List_mas.Items.Add("梁ﾌﾗﾝｼﾞ厚以上")
            Label_mes.Text = "通しﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 3 Then
            List_mas.Items.Add("2ｻｲｽﾞｱｯﾌﾟ")
            List_mas.Items.Add("1ｻｲｽﾞｱｯﾌﾟ")
            Label_mes.Text = "通しﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 2 And Grid1_Cell_Y = 3 Then
            List_mas.Items.Add("柱ﾌﾗﾝｼﾞ厚以上")
            Label_mes.Text = "通しﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 4 Then
            List_mas.Items.Add("25")
            Label_mes.Text = "特記なき通しﾀﾞｲﾔの柱面からの出の長さをListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 4 Then
            List_mas.Items.Add("28mm以上")
            Label_mes.Text = "柱ﾌﾗﾝｼﾞ厚が、指定した厚み以上の場合、条件③の出を採用"
        ElseIf Grid1_Cell_X = 2 And Grid1_Cell_Y = 4 Then
            List_mas.Items.Add("30")
            Label_mes.Text = "条件②以上の場合のﾀﾞｲﾔﾌﾗﾑの出"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 5 Then
            Call Set_Zaisitu()
            Label_mes.Text = "通しﾀﾞｲﾔの材質をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 6 Then
            List_mas.Items.Add("梁ﾌﾗﾝｼﾞ厚以上")
            Label_mes.Text = "内ﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 6 Then
            List_mas.Items.Add("2ｻｲｽﾞｱｯﾌﾟ")
            List_mas.Items.Add("1ｻｲｽﾞｱｯﾌﾟ")
            Label_mes.Text = "内ﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 2 And Grid1_Cell_Y = 6 Then
            List_mas.Items.Add("柱ﾌﾗﾝｼﾞ厚以上")
            Label_mes.Text = "内ﾀﾞｲﾔの厚さの自動計算条件をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 9 Then
            List_mas.Items.Add("梁定義で指定された部位")
            List_mas.Items.Add("柱")
            Label_mes.Text = "柱ﾌﾞﾗｹｯﾄの集計部位をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 10 Then
            List_mas.Items.Add("通しPL,BPLの厚みを減する")
            List_mas.Items.Add("通しPL,BPLの厚みを減しない")
            Label_mes.Text = "柱実長計算方法をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 7 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "内ﾀﾞｲﾔの溶接ﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 8 Then
            Call Set_Zaisitu()
            Label_mes.Text = "内ﾀﾞｲﾔの材質をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 11 Then
            Call Set_Else_master("表面処理")
            Label_mes.Text = "柱の表面処理の種類をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 11 Then
            '表面処理位置
            Call Set_hyoumen_pos()
            Label_mes.Text = "柱の表面処理の位置をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 0 And Grid1_Cell_Y = 12 Then
            '耐火被覆形態
            Call Set_Else_master("耐火被覆")
            Label_mes.Text = "柱の耐火被覆の種類をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 1 And Grid1_Cell_Y = 12 Then
            '耐火表面位置
            Call Set_hyoumen_pos()
            Label_mes.Text = "柱の耐火被覆の位置をListBOXから選択してください"
        ElseIf Grid1_Cell_X = 2 And Grid1_Cell_Y = 12 Then
            '耐火被覆ｸﾘｱﾗﾝｽ
            Call Set_taikahifuku_clr()
            Label_mes.Text = "柱の耐火被覆の外壁面とのｸﾘｱﾗﾝｽ寸法を入力してください"
        ElseIf Grid1_Cell_X = 3 And Grid1_Cell_Y = 12 Then
            Call Set_taikahifuku_hyo()
            Label_mes.Text = "柱の耐火被覆と表面処理の関係をListBOXから選択してください"

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the beam grid. Cell (1, 2), the joint distance, shows only a prompt and no
    ''' list, so its value is typed in.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Grid2_Cell_X = DataGridView2.CurrentCellAddress.X
        Grid2_Cell_Y = DataGridView2.CurrentCellAddress.Y


        DataGridView2.ImeMode = ImeMode.Off
        List_mas.Items.Clear()
        Label_mes.Text = ""

        If Grid2_Cell_X = 0 And Grid2_Cell_Y = 0 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "梁ﾌﾗﾝｼﾞの（B形取合い部）の溶接ﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid2_Cell_X = 1 And Grid2_Cell_Y = 0 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "梁ﾌﾗﾝｼﾞの（T形取合い部）の溶接ﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid2_Cell_X = 0 And Grid2_Cell_Y = 1 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "梁ｳｪﾌﾞの溶接ﾀｲﾌﾟをListBOXから選択してください"

        ElseIf Grid2_Cell_X = 0 And Grid2_Cell_Y = 2 Then
            List_mas.Items.Add("柱面から")
            List_mas.Items.Add("柱芯から")
            Label_mes.Text = "梁現場継手位置のﾀｲﾌﾟをListBOXから選択してください"
        ElseIf Grid2_Cell_X = 1 And Grid2_Cell_Y = 2 Then
            Label_mes.Text = "梁現場継手距離を入力してください"
        ElseIf Grid2_Cell_X = 0 And Grid2_Cell_Y = 3 Then
            Call Set_Else_master("表面処理")
            Label_mes.Text = "梁の表面処理の種類をListBOXから選択してください"
        ElseIf Grid2_Cell_X = 1 And Grid2_Cell_Y = 3 Then
            '表面処理位置
            Call Set_hyoumen_pos()
            Label_mes.Text = "梁の表面処理の位置をListBOXから選択してください"
        ElseIf Grid2_Cell_X = 0 And Grid2_Cell_Y = 4 Then
            '耐火被覆形態
            Call Set_Else_master("耐火被覆")
            Label_mes.Text = "梁の耐火被覆の種類をListBOXから選択してください"
        ElseIf Grid2_Cell_X = 1 And Grid2_Cell_Y = 4 Then
            '耐火表面位置
            Call Set_hyoumen_pos()
            Label_mes.Text = "梁の耐火被覆の位置をListBOXから選択してください"
        ElseIf Grid2_Cell_X = 2 And Grid2_Cell_Y = 4 Then
            '耐火被覆ｸﾘｱﾗﾝｽ
            Call Set_taikahifuku_clr()
            Label_mes.Text = "梁の耐火被覆の外壁面とのｸﾘｱﾗﾝｽ寸法を入力してください"
        ElseIf Grid2_Cell_X = 3 And Grid2_Cell_Y = 4 Then
            '耐火被覆と表面処理
            Call Set_taikahifuku_hyo()
            Label_mes.Text = "梁の耐火被覆と表面処理の関係をListBOXから選択してください"
        End If


    End Sub
    ''' <summary>
    ''' Branch order matters. The specific column-0 cases for rows 4, 5 and 6 come before the final
    ''' catch-all, so the catch-all only fires for rows 1 to 3, the greyed galvanizing rows, where
    ''' it shows the per-member notice with an empty list.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter

        Grid3_Cell_X = DataGridView3.CurrentCellAddress.X
        Grid3_Cell_Y = DataGridView3.CurrentCellAddress.Y

        DataGridView3.ImeMode = ImeMode.Off
        List_mas.Items.Clear()

        If Grid3_Cell_X = 0 And Grid3_Cell_Y = 0 Then
            List_mas.Items.Add("鋼板として拾う")
            List_mas.Items.Add("形鋼として拾う")
            Label_mes.Text = "ﾋﾞﾙﾄ材の積算方法をListBOXから選択してください"
        ElseIf Grid3_Cell_X = 1 And Grid3_Cell_Y = 0 Then
            Call Set_yousetu_kigou()
            Label_mes.Text = "ﾋﾞﾙﾄ材のｳｪﾌﾞの溶接ﾀｲﾌﾟをListBOXから選択してください"

        ElseIf Grid3_Cell_X = 0 And Grid3_Cell_Y = 4 Then
            Call Set_Else_master("表面処理")
            Label_mes.Text = "亜鉛めっきの場合の項目をListBOXから選択してください"

        ElseIf Grid3_Cell_X = 0 And Grid3_Cell_Y = 5 Then
            Call Set_tani_koumoku()
            Label_mes.Text = "鉄骨重量の計算単位を指定してください。"

        ElseIf Grid3_Cell_X = 0 And Grid3_Cell_Y = 6 Then
            List_mas.Items.Add("拾う")
            List_mas.Items.Add("拾わない")
            Label_mes.Text = "ﾎﾞﾙﾄ取付部補修を「拾い」「拾わない」"
        ElseIf Grid3_Cell_X = 1 And Grid3_Cell_Y = 6 Then
            Call Set_blt_koumoku()
            Label_mes.Text = "ﾎﾞﾙﾄ取付部補修の「一般部」の項目を指定"
        ElseIf Grid3_Cell_X = 2 And Grid3_Cell_Y = 6 Then
            Call Set_blt_koumoku()
            Label_mes.Text = "ﾎﾞﾙﾄ取付部補修の「めっき部」の項目を指定"
        ElseIf Grid3_Cell_X = 1 And Grid3_Cell_Y = 5 Then
            Call Set_keta_koumoku()
            Label_mes.Text = "数量×単位重量の結果の少数以下有効桁数を整数で指定してください。max＝5"
        ElseIf Grid3_Cell_X = 0 And Grid3_Cell_Y > 0 Then
            Label_mes.Text = "母材の亜鉛めっき項目は、部材単位で指定してください"
        End If

    End Sub
    ''' <summary>
    ''' Draws 1-based row numbers in Tai_View's row headers; a column index below zero with a valid
    ''' row index marks a row header cell. The default parts are painted first, then the number is
    ''' drawn right-aligned inside the cell shrunk by 2 pixels per side. Setting Handled stops the
    ''' grid from painting over it.
    ''' </summary>
    Private Sub Tai_View_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Tai_View.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '行ヘッダの場合
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            'ヘッダに表示するための四角を決定する
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Inserts a blank row at the current row, pushing that row and those below it down by one.
    ''' </summary>
    Private Sub 行追加ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加ToolStripMenuItem.Click

        Tai_View.Rows.Insert(Tai_View.CurrentCell.RowIndex)
    End Sub
    ''' <summary>
    ''' Copies every selected row's ten cells into Tai_Select_y in SelectedRows order; the grid
    ''' itself is not changed.
    ''' </summary>
    Private Sub 行コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピーToolStripMenuItem.Click

        Dim i, k, n As Short

        Tai_Select_n = Tai_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim Tai_Select_y(Tai_Col_n, Tai_Select_n)


        k = 0
        For Each row As DataGridViewRow In Tai_View.SelectedRows
            For i = 0 To Tai_Col_n Step 1

                Tai_Select_y(i, k) = Tai_View.Item(i, row.Index).Value
            Next
            k = k + 1
        Next

    End Sub

    ''' <summary>
    ''' After confirmation, inserts the buffered rows at the current row. The loop walks the buffer
    ''' backwards while p_row moves forwards, so the order is reversed: buffer A, B pasted at row 5
    ''' puts B in row 5 and A in row 6, and the former row 5 moves to row 7. No and Cancel both
    ''' leave the grid untouched.
    ''' </summary>
    Private Sub 行貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付けToolStripMenuItem.Click

        Dim i, j As Short
        Dim p_row As Integer = 0

        If Tai_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                p_row = Tai_View.CurrentCell.RowIndex
                For j = Tai_Select_n - 1 To 0 Step -1
                    Tai_View.Rows.Insert(p_row)
                    For i = 0 To Tai_Col_n Step 1
                        Tai_View.Item(i, p_row).Value = Tai_Select_y(i, j)
                    Next i
                    p_row = p_row + 1
                Next j

            ElseIf ans = MsgBoxResult.No Then
                ' MsgBoxResult.No => 戻る
                Exit Sub
            End If


        End If
    End Sub
    ''' <summary>
    ''' After confirmation, stores each selected row in Tai_Select_y before removing it, so a later
    ''' paste puts the deleted rows back, like a cut.
    ''' </summary>
    Private Sub 行削除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim i As Integer

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            ' The count is taken before any removal, while the selection is still whole.
            Tai_Select_n = Tai_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim Tai_Select_y(Tai_Col_n, Tai_Select_n)

            Dim j As Integer = 0
            For Each row As DataGridViewRow In Tai_View.SelectedRows
                For i = 0 To Tai_Col_n Step 1
                    Tai_Select_y(i, j) = Tai_View.Item(i, row.Index).Value
                Next
                j = j + 1

                Tai_View.Rows.Remove(Tai_View.Rows(row.Index))

            Next
        ElseIf ans = MsgBoxResult.No Then
            ' MsgBoxResult.No => 戻る
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' MouseEventArgs.Button is a MouseButtons flag with Right equal to &amp;H200000, so integer
    ''' division by &amp;H100000 gives 2 for the right button and 1 for the left.
    ''' </summary>
    Private Sub Tai_View_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles Tai_View.MouseUp
        Dim nMouseBt As Short
        Dim nShift As Short
        nMouseBt = eventArgs.Button \ &H100000
        nShift = (Control.ModifierKeys) \ &H10000

        If nMouseBt = 2 Then
            Dim p As Point = MousePosition   'マウスポイントの位置を取得
            ' Menu items are enabled only when some cell is selected; the menu is shown either
            ' way, at the pointer's screen position.
            If Tai_View.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            Else
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            End If
            Tai_ContextMenuStrip.Show(p)
        End If

    End Sub
    ''' <summary>
    ''' The column picks the list: layer names, covering type, covering form or covering faces, with
    ''' the same lists for the column side (1 to 3) and the beam side (5 to 7). Columns 4, 8 and 9
    ''' have no case.
    ''' </summary>
    Private Sub Tai_View_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Tai_View.CellEnter
        Tai_Cell_X = Tai_View.CurrentCellAddress.X
        Tai_Cell_Y = Tai_View.CurrentCellAddress.Y

        Label_mes.Text = ""
        Select Case Tai_Cell_X
            Case 0
                Call Set_Else_master("層名称")
            Case 1, 5
                Call Set_Else_master("耐火被覆")
            Case 2, 6
                Call Set_Else_master("耐火被覆形態")
            Case 3, 7
                Call Set_Else_master("耐火被覆配置面")
        End Select
    End Sub
    ''' <summary>
    ''' Handles both tab click and tab change. It clears the list so that choices built for one
    ''' tab's cell cannot be clicked into the cell remembered for the newly shown tab.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click, TabControl1.SelectedIndexChanged

        Label_mes.Text = ""
        List_mas.Items.Clear()
    End Sub
    ''' <summary>
    ''' Fills List_mas with the eighteen welding codes from you_kig.
    ''' </summary>
    Private Sub Set_yousetu_kigou()
        Dim i, k As Int16

        'マスタークリア
        List_mas.Items.Clear()
        For i = 0 To you_kig_n Step 1
            List_mas.Items.Add(you_kig(i))
        Next i

    End Sub
    ''' <summary>
    ''' Produces the same list as Set_yousetu_kigou.
    ''' </summary>
    Private Sub Set_Mekki_Koumoku()
        Dim i, k As Int16

        List_mas.Items.Clear()
        For i = 0 To you_kig_n Step 1
            List_mas.Items.Add(you_kig(i))
        Next i
    End Sub

    ''' <summary>
    ''' Lists Steel_Zai_nam entries 0 through Steel_Zai_n.
    ''' </summary>
    Private Sub Set_Zaisitu()
        Dim i, k As Int16

        List_mas.Items.Clear()
        For i = 0 To Steel_Zai_n Step 1
            List_mas.Items.Add(Steel_Zai_nam(i))
        Next i
    End Sub
    ''' <summary>
    ''' Reads mas_koz_Else.dat line by line and splits each line into up to 21 fields with
    ''' Line_Analysis_IO. Lines whose field 2 contains ﾎﾞﾙﾄ or 補修 are listed as fields 2, 4, 5 and 6
    ''' joined by ___. A missing or empty file leaves the list empty.
    ''' </summary>
    Private Sub Set_blt_koumoku()

        Dim pass As String
        Dim i, k As Int16
        Dim smsg As String

        List_mas.Items.Clear()

        pass = Data_Dir & "\mas_koz_Else.dat"
        If Len(Trim(pass)) > 0 Then
            If Len(Dir(pass)) > 0 Then
                If FileLen(pass) > 0 Then
                    'データファイルオープン
                    FileOpen(1, pass, OpenMode.Input)

                    Dim mas_clm_n As Int16 = 20
                    Dim buf(mas_clm_n) As Object
                    Dim buf_n As String = ""
                    Do Until EOF(1)
                        buf_n = LineInput(1)
                        ' ReDim without Preserve clears buf on every line, so fields from a longer
                        ' previous line cannot carry over.
                        ReDim buf(mas_clm_n)
                        Call Line_Analysis_IO(buf_n, buf, mas_clm_n)
                        ' InStr returns a position, or 0 when the word is absent; Or on the two
                        ' integers is non-zero whenever either word appears, which If reads as
                        ' True.
                        If InStr(1, buf(2), "ﾎﾞﾙﾄ") Or InStr(1, buf(2), "補修") Then
                            smsg = buf(2) & "___" & buf(4) & "___" & buf(5) & "___" & buf(6)
                            List_mas.Items.Add(smsg)
                        End If


                    Loop
                    FileClose(1)

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Three types return fixed lists at once, each with a hint in Label_mes. The others scan
    ''' mas_koz_Else.dat and filter on field 10: 表面処理 keeps items mentioning めっき or 防錆塗装, and 耐火被覆
    ''' keeps those mentioning 耐火被覆. Those two types always end with なし, even when the file is
    ''' missing or empty.
    ''' </summary>
    Private Sub Set_Else_master(in_typ As String)
        Dim pass As String
        Dim i, k As Int16
        Dim smsg As String

        'マスタークリア
        List_mas.Items.Clear()

        If in_typ = "耐火被覆形態" Then
            Label_mes.Text = "※現在、直吹のみ対応、箱形は未対応"
            List_mas.Items.Add("直吹")
            Exit Sub
        ElseIf in_typ = "耐火被覆配置面" Then
            Label_mes.Text = "※被覆面を指定します"
            List_mas.Items.Add("LRUD")
            List_mas.Items.Add("LRD")
            Exit Sub
        ElseIf in_typ = "層名称" Then
            Label_mes.Text = "※門型指定，1C 2Gは 2FL で指定します"
            '層名称を表示

            For i = 0 To rc_vol_Z_nam_n Step 1
                If Len(Trim(rc_vol_Z_nam(i))) > 0 Then
                    List_mas.Items.Add(rc_vol_Z_nam(i))
                End If
            Next i
            Exit Sub
        End If

        pass = Data_Dir & "\mas_koz_Else.dat"

        If Len(Trim(pass)) > 0 Then
            If Len(Dir(pass)) > 0 Then
                If FileLen(pass) > 0 Then
                    'データファイルオープン
                    FileOpen(1, pass, OpenMode.Input)

                    Dim mas_clm_n As Int16 = 20
                    Dim buf(mas_clm_n) As Object
                    Dim buf_n As String = ""
                    Do Until EOF(1)
                        buf_n = LineInput(1)
                        ReDim buf(mas_clm_n)
                        Call Line_Analysis_IO(buf_n, buf, mas_clm_n)

                        If in_typ = "表面処理" Then
                            If InStr(1, buf(10), "めっき") Or InStr(1, buf(10), "防錆塗装") Then
                                smsg = buf(2) & "___" & buf(4) & "___" & buf(5) & "___" & buf(6)
                                List_mas.Items.Add(smsg)
                            End If
                        ElseIf in_typ = "耐火被覆" Then
                            If InStr(1, buf(10), "耐火被覆") Then
                                smsg = buf(2) & "___" & buf(4) & "___" & buf(5) & "___" & buf(6)
                                List_mas.Items.Add(smsg)
                            End If

                        End If
                    Loop
                    FileClose(1)
                End If
            End If
        End If
        List_mas.Items.Add("なし")

    End Sub
    ''' <summary>
    ''' Fixed choice lists; each clears List_mas first so only its own entries show.
    ''' </summary>
    Private Sub Set_hyoumen_pos()


        List_mas.Items.Clear()
        List_mas.Items.Add("LRUD")

    End Sub
    Private Sub Set_taikahifuku_clr()

        List_mas.Items.Clear()
        List_mas.Items.Add("25")
        List_mas.Items.Add("30")

    End Sub
    Private Sub Set_taikahifuku_hyo()

        List_mas.Items.Clear()
        List_mas.Items.Add("被覆面錆止なし")
        List_mas.Items.Add("被覆面錆止あり")

    End Sub
    Private Sub Set_tani_koumoku()

        List_mas.Items.Clear()
        List_mas.Items.Add("t")
        List_mas.Items.Add("kg")

    End Sub
    ''' <summary>
    ''' Digit counts 0 to 5, the range stated in the prompt from DataGridView3_CellEnter.
    ''' </summary>
    Private Sub Set_keta_koumoku()

        List_mas.Items.Clear()
        List_mas.Items.Add("0")
        List_mas.Items.Add("1")
        List_mas.Items.Add("2")
        List_mas.Items.Add("3")
        List_mas.Items.Add("4")
        List_mas.Items.Add("5")


    End Sub

    ''' <summary>
    ''' Writes the chosen entry, trimmed, into the remembered cell of the grid on the current tab:
    ''' tab 0 is DataGridView1, 1 is DataGridView2, 2 is Tai_View and 3 is DataGridView3. The target
    ''' is the cell last entered in that grid, kept per grid even after other grids are entered.
    ''' </summary>
    Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click

        ' A click on empty list space gives SelectedIndex -1, and nothing is written.
        If List_mas.SelectedIndex < 0 Then Exit Sub

        ' Master entries keep their ___ joined form, so the cell stores the whole joined string.
        Dim smsg As String = Trim(List_mas.Items(List_mas.SelectedIndex))
        If TabControl1.SelectedIndex = 0 Then
            DataGridView1.Item(Grid1_Cell_X, Grid1_Cell_Y).Value = smsg
        ElseIf TabControl1.SelectedIndex = 1 Then
            DataGridView2.Item(Grid2_Cell_X, Grid2_Cell_Y).Value = smsg
        ElseIf TabControl1.SelectedIndex = 2 Then
            Tai_View.Item(Tai_Cell_X, Tai_Cell_Y).Value = smsg
        ElseIf TabControl1.SelectedIndex = 3 Then
            DataGridView3.Item(Grid3_Cell_X, Grid3_Cell_Y).Value = smsg
        End If
    End Sub

End Class
