' Writes the form's condition settings to a delimited text file and drives input on the foundation
' grid and the extra-pour (増打ち) boxes. Put_Data opens Data_path for output and writes one line per
' setting, each starting with a section name and joined by Ele_k. It writes, in order, the
' foundation grid rows, the extra-pour switch and its three condition rows, the column, beam, slab
' and wall grids, then four RC combo values. When a foundation grid cell gets focus, List_mas is
' refilled with candidate values for that row, Label_mes shows guidance, and the cell position is
' kept in form-level fields. The extra-pour switch recolors the thirty-six condition boxes, and
' the KeyDown handlers move focus through those boxes in a fixed chain with the arrow and Enter
' keys.
Option Strict Off
Option Explicit On

Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

#Region "Riding"
    ''' <summary>
    ''' Rewrites the whole file on each call. Every line is Stack_Data, Ele_k, an item label, Ele_k,
    ''' then one or more values separated by Ele_k. Any code that reads this file back depends on
    ''' both the section order and the field positions written here, so change either only together
    ''' with that reading code.
    ''' </summary>
    Private Sub Put_Data()
        Dim Stack_Data As String
        Dim Str_Data As String = ""

        ' OpenMode.Output creates the file or truncates an existing one, so a save always replaces
        ' earlier content. Number 11 is the handle that every PrintLine and the closing FileClose
        ' use. An exception raised before FileClose propagates with that handle still open.
        FileOpen(11, Data_path, OpenMode.Output)

        ' Stack_Data is the section name placed first on each line. It is reassigned before each
        ' section, so lines can be grouped by that leading field.
        Stack_Data = "基礎条件"
        '-----------------基礎
        For index_A As Short = 0 To Grid_Fnd_Row_n
            Select Case index_A
                Case 0 : Str_Data = "(下端筋)(端部筋水平定着)"
                Case 1 : Str_Data = "(下端筋)(鉛直立上定着着)"
                Case 2 : Str_Data = "(下端筋)(鉛直筋端部折曲)"
                Case 3 : Str_Data = "(下端筋)(継手形式)"
                Case 4 : Str_Data = "(下端筋)(継手長)"
                Case 5 : Str_Data = "(下端筋)(ﾍﾞｰｽ先端ﾌｯｸ)"
                Case 6 : Str_Data = "(上端筋)(鉛直筋端部折曲)"
                Case 7 : Str_Data = "(上端筋)(継手形式)"
                Case 8 : Str_Data = "(上端筋)(継手長)"
                Case 9 : Str_Data = "(地業)(捨ｺﾝｸﾘｰﾄ厚)"
                Case 10 : Str_Data = "(地業)(砕石地業厚)"
                Case 11 : Str_Data = "(地業)(地業出幅)"
                Case 12 : Str_Data = "(地業)(捨ｺﾝｸﾘｰﾄ型枠)"
                Case 13 : Str_Data = "(地業)(捨ｺﾝｸﾘｰﾄ区分)"
                Case 14 : Str_Data = "(地業)(ﾗｯﾌﾟﾙｺﾝｸﾘｰﾄ区分)"
                Case 15 : Str_Data = "(杭)(杭頭のみこみ)"
                Case 16 : Str_Data = "(B径基礎)(補強筋)"
                Case 17 : Str_Data = "(B径基礎)(補強筋定着)"
                Case 18 : Str_Data = "(床付け)"
            End Select
            ' Only columns 0 and 1 of each foundation row are written. For example, row 3 holding
            ' "重ね継手" and an empty cell yields 基礎条件, (下端筋)(継手形式), 重ね継手 and an empty field, joined
            ' by Ele_k. A cell whose Value is Nothing concatenates as an empty string.
            Str_Data = Stack_Data & Ele_k & Str_Data & Ele_k _
                    & DataGridView_Fnd.Item(0, index_A).Value & Ele_k _
                    & DataGridView_Fnd.Item(1, index_A).Value
            ' PrintLine appends a line terminator, so each call ends one line of the file.
            PrintLine(11, Str_Data)
        Next index_A


        '-----------------増し打ち
        Str_Data = "(増打ち)(自動計算)"
        ' The extra-pour switch is saved as the raw combo text, the same text whose "する" or "しない"
        ' the SelectedIndexChanged handler tests.
        Str_Data = Stack_Data & Ele_k & Str_Data & Ele_k _
                 & ComboBox_Fnd_mas.Text
        PrintLine(11, Str_Data)

        Str_Data = "(増打ち)(条件１)"
        ' Each condition line holds twelve positional fields after its label, tatd last. Inserting
        ' or reordering a control here shifts every later field on the line.
        Str_Data = Stack_Data & Ele_k & Str_Data & Ele_k _
                  & mh0.Text & Ele_k & ho0.Text & Ele_k & hotu0.Text & Ele_k & hotd0.Text & Ele_k & hoty0.Text & Ele_k _
                  & ComboBox_tat0.Text & Ele_k & ta0.Text & Ele_k & tatu0.Text & Ele_k & ComboBox_yok0.Text & Ele_k & yo0.Text & Ele_k & yot0.Text & Ele_k & tatd0.Text
        PrintLine(11, Str_Data)

        ' Condition 2 uses the controls with suffix 1, in the same twelve-field order as condition
        ' 1.
        Str_Data = "(増打ち)(条件２)"
        Str_Data = Stack_Data & Ele_k & Str_Data & Ele_k _
                 & mh1.Text & Ele_k & ho1.Text & Ele_k & hotu1.Text & Ele_k & hotd1.Text & Ele_k & hoty1.Text & Ele_k _
                  & ComboBox_tat1.Text & Ele_k & ta1.Text & Ele_k & tatu1.Text & Ele_k & ComboBox_yok1.Text & Ele_k & yo1.Text & Ele_k & yot1.Text & Ele_k & tatd1.Text
        PrintLine(11, Str_Data)

        ' Condition 3 uses the suffix 2 controls in the same order. The three condition lines
        ' differ only in their label text and the controls they read.
        Str_Data = "(増打ち)(条件３)"
        Str_Data = Stack_Data & Ele_k & Str_Data & Ele_k _
                 & mh2.Text & Ele_k & ho2.Text & Ele_k & hotu2.Text & Ele_k & hotd2.Text & Ele_k & hoty2.Text & Ele_k _
                  & ComboBox_tat2.Text & Ele_k & ta2.Text & Ele_k & tatu2.Text & Ele_k & ComboBox_yok2.Text & Ele_k & yo2.Text & Ele_k & yot2.Text & Ele_k & tatd2.Text
        PrintLine(11, Str_Data)

        '----------------柱梁
        Stack_Data = "柱条件"
        ' Each column-grid row becomes one line: the trimmed row header, then every cell from
        ' column 0 to Grid_Col_Col_n. For example, a header "C1 " with three cells a, b and c
        ' gives 柱条件, C1, a, b and c joined by Ele_k. Adding a grid column adds a field to every
        ' line of this section.
        For index_A As Short = 0 To Grid_Col_Row_n
            Str_Data = Stack_Data & Ele_k & Trim(DataGridView_Col.Rows(index_A).HeaderCell.Value)
            For index_B As Short = 0 To Grid_Col_Col_n
                Str_Data = Str_Data & Ele_k & DataGridView_Col.Item(index_B, index_A).Value
            Next index_B
            PrintLine(11, Str_Data)
        Next index_A

        ' The beam grid is saved with the same header-then-all-cells layout as the column grid,
        ' bounded by Grid_Gir_Row_n and Grid_Gir_Col_n.
        Stack_Data = "梁条件"
        For index_A As Short = 0 To Grid_Gir_Row_n
            Str_Data = Stack_Data & Ele_k & Trim(DataGridView_Gir.Rows(index_A).HeaderCell.Value)
            For index_B As Short = 0 To Grid_Gir_Col_n
                Str_Data = Str_Data & Ele_k & DataGridView_Gir.Item(index_B, index_A).Value
            Next index_B
            PrintLine(11, Str_Data)
        Next index_A

        ' The slab grid uses the same layout, bounded by the Grid_Slb counts.
        Stack_Data = "ｽﾗﾌﾞ条件"
        For index_A As Short = 0 To Grid_Slb_Row_n
            Str_Data = Stack_Data & Ele_k & Trim(DataGridView_Slb.Rows(index_A).HeaderCell.Value)
            For index_B As Short = 0 To Grid_Slb_Col_n
                Str_Data = Str_Data & Ele_k & DataGridView_Slb.Item(index_B, index_A).Value
            Next index_B
            PrintLine(11, Str_Data)
        Next index_A

        ' The wall grid uses the same layout, bounded by the Grid_Wpl counts. It is the last grid
        ' section before the RC settings.
        Stack_Data = "壁条件"
        For index_A As Short = 0 To Grid_Wpl_Row_n
            Str_Data = Stack_Data & Ele_k & Trim(DataGridView_Wpl.Rows(index_A).HeaderCell.Value)
            For index_B As Short = 0 To Grid_Wpl_Col_n
                Str_Data = Str_Data & Ele_k & DataGridView_Wpl.Item(index_B, index_A).Value
            Next index_B
            PrintLine(11, Str_Data)
        Next index_A

        '---------------ＲＣ条件
        Stack_Data = "ＲＣ条件"
        ' The RC section writes four fixed lines, each holding a ●-prefixed label and the trimmed
        ' text of one combo box, in the order 型枠, 鉄筋, 集計ｺﾝｸﾘ, 集計型枠.
        Str_Data = Stack_Data & Ele_k & "●型枠" & Ele_k & Trim(Combo_Wak.Text)
        PrintLine(11, Str_Data)
        Str_Data = Stack_Data & Ele_k & "●鉄筋" & Ele_k & Trim(Combo_Bar.Text)
        PrintLine(11, Str_Data)
        Str_Data = Stack_Data & Ele_k & "●集計ｺﾝｸﾘ" & Ele_k & Trim(Combo_sou_con.Text)
        PrintLine(11, Str_Data)
        Str_Data = Stack_Data & Ele_k & "●集計型枠" & Ele_k & Trim(Combo_sou_wak.Text)
        PrintLine(11, Str_Data)

        '----------------------------------------------------------------
        FileClose(11)

    End Sub
    '------------------基礎ｸﾞﾘｯﾄﾞｾﾝﾀｰｾﾙﾌｫｰｶｽ取得
    Private Sub DataGridView_Fnd_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Fnd.CellEnter
        'フォーカスがある位置に移った場合のイベント
        DataGrid_Fnd_Cell_X = DataGridView_Fnd.CurrentCellAddress.X
        ' The current cell position is stored in form-level fields, so other code can see which
        ' foundation row and column were last entered. Y is the row index that drives both the
        ' candidate list and the message below.
        DataGrid_Fnd_Cell_Y = DataGridView_Fnd.CurrentCellAddress.Y
        ' IME is switched off on every cell entry, so typing in the grid starts in direct input
        ' rather than conversion mode.
        DataGridView_Fnd.ImeMode = System.Windows.Forms.ImeMode.Off
        ' The list is rebuilt on every cell entry. Rows with no case below, such as row 15, keep
        ' an empty list.
        List_mas.Items.Clear()

        ' Candidates depend only on the row. Rows 0, 4, 8 and 17 share L1 and L2, rows 3 and 7
        ' share the two joint types, and rows 13 and 14 share 地業. Rows 12 and 18 hold the same two
        ' entries in opposite order.
        Select Case DataGrid_Fnd_Cell_Y
            Case 0, 4, 8, 17
                List_mas.Items.Add("L1")
                List_mas.Items.Add("L2")
            Case 1
                List_mas.Items.Add("20d")
            Case 2
                List_mas.Items.Add("5d")
            Case 3, 7
                List_mas.Items.Add("重ね継手")
                List_mas.Items.Add("圧接継手")
            Case 5
                List_mas.Items.Add("ﾌｯｸを拾う")
                List_mas.Items.Add("ﾌｯｸを拾わない")
            Case 6
                List_mas.Items.Add("15d")
            Case 9
                List_mas.Items.Add("50")
            Case 10
                List_mas.Items.Add("60")
                List_mas.Items.Add("100")
                List_mas.Items.Add("150")
            Case 11
                List_mas.Items.Add("100")
            Case 12
                List_mas.Items.Add("拾わない")
                List_mas.Items.Add("拾う")
            Case 13, 14
                List_mas.Items.Add("地業")
            Case 16
                List_mas.Items.Add("D13@200")
            Case 18
                List_mas.Items.Add("拾う")
                List_mas.Items.Add("拾わない")
        End Select
        '--------------------------------------------------
        Label_mes.Text = ""
        ' The message also depends on the row, except that rows 15 to 17 show text only in column
        ' 0. In other columns of those rows, and for rows outside 0 to 18, the label stays
        ' cleared.
        If DataGrid_Fnd_Cell_Y = 0 Then
            Label_mes.Text = "下端筋： 端部の水平定着長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 1 Then
            Label_mes.Text = "下端筋： 立上り長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 2 Then
            Label_mes.Text = "下端筋： 立上り端部折り曲げ長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 3 Then
            Label_mes.Text = "下端筋： 継手形式をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 4 Then
            Label_mes.Text = "下端筋： ＜重ね継手＞の場合の継手長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 5 Then
            Label_mes.Text = "下端筋： 先端で止まる鉄筋のﾌｯｸ条件をﾊﾟﾈﾙｿﾞｰﾝをListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 6 Then
            Label_mes.Text = "上端筋： 先端の折れ曲長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 7 Then
            Label_mes.Text = "上端筋： 継手形式をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 8 Then
            Label_mes.Text = "上端筋： ＜重ね継手＞の場合の継手長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 9 Then
            Label_mes.Text = "捨ｺﾝｸﾘｰﾄ厚： 厚さを数値入力。なければ＜空白＞or＜ｾﾞﾛ＞"
        ElseIf DataGrid_Fnd_Cell_Y = 10 Then
            Label_mes.Text = "砕石厚： 厚さを数値入力。なければ＜空白＞or＜ｾﾞﾛ＞"
        ElseIf DataGrid_Fnd_Cell_Y = 11 Then
            Label_mes.Text = "地業の出幅： 出幅を数値入力。なければ＜空白＞or＜ｾﾞﾛ＞"
        ElseIf DataGrid_Fnd_Cell_Y = 12 Then
            Label_mes.Text = "捨ｺﾝｸﾘｰﾄ型枠： 拾いません"
        ElseIf DataGrid_Fnd_Cell_Y = 13 Then
            Label_mes.Text = "捨ｺﾝｸﾘｰﾄ工種： 地業工事に固定されています"
        ElseIf DataGrid_Fnd_Cell_Y = 14 Then
            Label_mes.Text = "ﾗｯﾌﾟﾙｺﾝｸﾘｰﾄ工種： 地業工事に固定されています"
        ElseIf DataGrid_Fnd_Cell_X = 0 And DataGrid_Fnd_Cell_Y = 15 Then
            Label_mes.Text = "杭頭： 杭頭ののみこみ長を入力"
        ElseIf DataGrid_Fnd_Cell_X = 0 And DataGrid_Fnd_Cell_Y = 16 Then
            Label_mes.Text = "B形基礎： 補強筋(XY共)を ＜本数-D径＞形式で指定します"
        ElseIf DataGrid_Fnd_Cell_X = 0 And DataGrid_Fnd_Cell_Y = 17 Then
            Label_mes.Text = "B形基礎： 補強筋のﾌｰﾁﾝｸﾞへの定着長をListBOXから選択してください"
        ElseIf DataGrid_Fnd_Cell_Y = 18 Then
            Label_mes.Text = "地業があり、かつ、GL下数量が存在する場合"
        End If

    End Sub
    ''' <summary>
    ''' InStr returns the match position, and with Option Strict Off a nonzero position counts as
    ''' True. Text containing "する" gives all thirty-six condition boxes the Window color, and text
    ''' containing "しない" gives them the Control color. Text with neither leaves the colors as they
    ''' were. This handler changes only BackColor, and Put_Data still writes the boxes' text either
    ''' way.
    ''' </summary>
    Private Sub ComboBox_Fnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fnd_mas.SelectedIndexChanged
        If InStr(1, ComboBox_Fnd_mas.Text, "する") Then
            ' These are the condition 1 boxes (suffix 0), including both combo boxes and tatd0.
            ' The same twelve controls follow for suffix 1 and suffix 2.
            mh0.BackColor = SystemColors.Window
            ho0.BackColor = SystemColors.Window
            hotu0.BackColor = SystemColors.Window
            hotd0.BackColor = SystemColors.Window
            hoty0.BackColor = SystemColors.Window
            ComboBox_tat0.BackColor = SystemColors.Window
            ta0.BackColor = SystemColors.Window
            tatu0.BackColor = SystemColors.Window
            tatd0.BackColor = SystemColors.Window
            ComboBox_yok0.BackColor = SystemColors.Window
            yo0.BackColor = SystemColors.Window
            yot0.BackColor = SystemColors.Window

            mh1.BackColor = SystemColors.Window
            ho1.BackColor = SystemColors.Window
            hotu1.BackColor = SystemColors.Window
            hotd1.BackColor = SystemColors.Window
            hoty1.BackColor = SystemColors.Window
            ComboBox_tat1.BackColor = SystemColors.Window
            ta1.BackColor = SystemColors.Window
            tatu1.BackColor = SystemColors.Window
            tatd1.BackColor = SystemColors.Window
            ComboBox_yok1.BackColor = SystemColors.Window
            yo1.BackColor = SystemColors.Window
            yot1.BackColor = SystemColors.Window

            mh2.BackColor = SystemColors.Window
            ho2.BackColor = SystemColors.Window
            hotu2.BackColor = SystemColors.Window
            hotd2.BackColor = SystemColors.Window
            hoty2.BackColor = SystemColors.Window
            ComboBox_tat2.BackColor = SystemColors.Window
            ta2.BackColor = SystemColors.Window
            tatu2.BackColor = SystemColors.Window
            tatd2.BackColor = SystemColors.Window
            ComboBox_yok2.BackColor = SystemColors.Window
            yo2.BackColor = SystemColors.Window
            yot2.BackColor = SystemColors.Window

        ElseIf InStr(1, ComboBox_Fnd_mas.Text, "しない") Then
            ' The same thirty-six controls in the same order as the branch above, set to the
            ' Control color.
            mh0.BackColor = SystemColors.Control
            ho0.BackColor = SystemColors.Control
            hotu0.BackColor = SystemColors.Control
            hotd0.BackColor = SystemColors.Control
            hoty0.BackColor = SystemColors.Control
            ComboBox_tat0.BackColor = SystemColors.Control
            ta0.BackColor = SystemColors.Control
            tatu0.BackColor = SystemColors.Control
            tatd0.BackColor = SystemColors.Control
            ComboBox_yok0.BackColor = SystemColors.Control
            yo0.BackColor = SystemColors.Control
            yot0.BackColor = SystemColors.Control

            mh1.BackColor = SystemColors.Control
            ho1.BackColor = SystemColors.Control
            hotu1.BackColor = SystemColors.Control
            hotd1.BackColor = SystemColors.Control
            hoty1.BackColor = SystemColors.Control
            ComboBox_tat1.BackColor = SystemColors.Control
            ta1.BackColor = SystemColors.Control
            tatu1.BackColor = SystemColors.Control
            tatd1.BackColor = SystemColors.Control
            ComboBox_yok1.BackColor = SystemColors.Control
            yo1.BackColor = SystemColors.Control
            yot1.BackColor = SystemColors.Control

            mh2.BackColor = SystemColors.Control
            ho2.BackColor = SystemColors.Control
            hotu2.BackColor = SystemColors.Control
            hotd2.BackColor = SystemColors.Control
            hoty2.BackColor = SystemColors.Control
            ComboBox_tat2.BackColor = SystemColors.Control
            ta2.BackColor = SystemColors.Control
            tatu2.BackColor = SystemColors.Control
            tatd2.BackColor = SystemColors.Control
            ComboBox_yok2.BackColor = SystemColors.Control
            yo2.BackColor = SystemColors.Control
            yot2.BackColor = SystemColors.Control
        End If
    End Sub
    '********************************************************************************************************
    '''  基礎関係(Sit_Fnd)
    '********************************************************************************************************
    '********************** 基礎増打ち条件
    Private Sub ComboBox_Fnd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ComboBox_Fnd_mas.KeyDown
        ' KeyCode is the key without modifier bits; its values fit in a Short.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 shifts the modifier bits of KeyData down, giving 1 for
        ' Shift, 2 for Control, 4 for Alt, or their sum.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter jumps from the switch to the first condition 1 box.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            mh0.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            ' Left leaves the combo only when the caret is already at position 0, so Left still
            ' moves the caret within the text. From here it goes to yot1.
            If ComboBox_Fnd_mas.SelectionStart = 0 Then
                yot1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the old value outright, since focus usually
    ''' arrives by arrow keys or Enter from a neighbouring box.
    ''' </summary>
    Private Sub Mh0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mh0.Enter
        mh0.SelectAll()
    End Sub
    ''' <summary>
    ''' Every box's KeyDown follows one pattern. Up (38) goes to the previous control, and Down (40)
    ''' or Enter (13) goes to the next. Left (37) goes back only when the caret sits at position 0.
    ''' For mh0 the previous control is the extra-pour switch.
    ''' </summary>
    Private Sub Mh0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mh0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            ComboBox_Fnd_mas.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ho0.Focus()            '40=↓
        End If
        If KeyCode = 37 Then
            If mh0.SelectionStart = 0 Then
                ComboBox_Fnd_mas.Focus()
            End If
        End If
    End Sub
    Private Sub Mh0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mh0.Leave
    End Sub

    Private Sub Ho0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ho0.Enter
        ho0.SelectAll()
    End Sub
    Private Sub Ho0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ho0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            mh0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hotu0.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If ho0.SelectionStart = 0 Then
                mh0.Focus()
            End If
        End If
    End Sub
    Private Sub Ho0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ho0.Leave
    End Sub

    Private Sub Hotu0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotu0.Enter
        hotu0.SelectAll()
    End Sub
    Private Sub Hotu0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotu0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            ho0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hotd0.Focus()            '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hotu0.SelectionStart = 0 Then
                ho0.Focus()
            End If
        End If
    End Sub
    Private Sub Hotu0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotu0.Leave
    End Sub

    Private Sub Hotd0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotd0.Enter
        hotd0.SelectAll()
    End Sub
    Private Sub Hotd0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotd0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            hotu0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hoty0.Focus()          '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hotd0.SelectionStart = 0 Then
                hotu0.Focus()
            End If
        End If
    End Sub
    Private Sub Hotd0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotd0.Leave
    End Sub

    Private Sub Hoty0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hoty0.Enter
        hoty0.SelectAll()
    End Sub
    Private Sub Hoty0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoty0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            hotd0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Forward from hoty0 goes straight to ta0, so ComboBox_tat0 is not part of this key
            ' chain. Up and Left from ta0 return to hoty0.
            ta0.Focus()         '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hoty0.SelectionStart = 0 Then
                hotd0.Focus()
            End If
        End If
    End Sub
    Private Sub Hoty0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hoty0.Leave
    End Sub

    Private Sub Ta0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta0.Enter
        ta0.SelectAll()
    End Sub
    Private Sub Ta0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ta0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            hoty0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Forward from ta0 continues to tatu0. Each step needs the matching backward step in
            ' the next box's handler to keep the chain reversible.
            tatu0.Focus()          '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If ta0.SelectionStart = 0 Then
                hoty0.Focus()
            End If
        End If
    End Sub
    Private Sub Ta0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta0.Leave
    End Sub

    Private Sub Tatu0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tatu0.Enter
        tatu0.SelectAll()
    End Sub
    Private Sub Tatu0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatu0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            ta0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            tatd0.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If tatu0.SelectionStart = 0 Then
                ta0.Focus()
            End If
        End If
    End Sub
    Private Sub Tatu0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tatu0.Leave
    End Sub

    Private Sub Tatd0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tatd0.Enter
        tatd0.SelectAll()
    End Sub
    Private Sub Tatd0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatd0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            tatu0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Forward from tatd0 goes to yo0, leaving ComboBox_yok0 out of the chain. This
            ' traversal order differs from the saved field order, where tatd comes last on the
            ' line.
            yo0.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If tatd0.SelectionStart = 0 Then
                tatu0.Focus()
            End If
        End If
    End Sub
    Private Sub Tatd0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tatd0.Leave
    End Sub

    Private Sub Yo0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yo0.Enter
        yo0.SelectAll()
    End Sub
    Private Sub Yo0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yo0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            tatd0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            yot0.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If yo0.SelectionStart = 0 Then
                tatd0.Focus()
            End If
        End If
    End Sub
    Private Sub Yo0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yo0.Leave
    End Sub

    Private Sub Yot0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yot0.Enter
        yot0.SelectAll()
    End Sub
    Private Sub Yot0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yot0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            yo0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' Down or Enter on the last condition 1 box continues to the first condition 2 box,
            ' linking the rows into one chain.
            mh1.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If yot0.SelectionStart = 0 Then
                yo0.Focus()
            End If
        End If
    End Sub
    Private Sub Yot0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yot0.Leave
    End Sub

    Private Sub Mh1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mh1.Enter
        mh1.SelectAll()
    End Sub
    Private Sub Mh1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mh1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Up, and Left at position 0, from the first condition 2 box go back to yot0, the end of
        ' condition 1.
        If KeyCode = 38 Then
            '38=↑
            yot0.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ho1.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If mh1.SelectionStart = 0 Then
                yot0.Focus()
            End If
        End If
    End Sub
    Private Sub Mh1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mh1.Leave
    End Sub

    Private Sub Ho1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ho1.Enter
        ho1.SelectAll()
    End Sub
    Private Sub Ho1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ho1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            mh1.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hotu1.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If ho1.SelectionStart = 0 Then
                mh1.Focus()
            End If
        End If
    End Sub
    Private Sub Ho1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ho1.Leave
    End Sub

    Private Sub Hotu1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotu1.Enter
        hotu1.SelectAll()
    End Sub
    Private Sub Hotu1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotu1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            ho1.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hotd1.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hotu1.SelectionStart = 0 Then
                ho1.Focus()
            End If
        End If
    End Sub
    Private Sub Hotu1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotu1.Leave
    End Sub

    Private Sub Hotd1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotd1.Enter
        hotd1.SelectAll()
    End Sub
    Private Sub Hotd1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotd1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            hotu1.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            hoty1.Focus()          '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hotd1.SelectionStart = 0 Then
                hotu1.Focus()
            End If
        End If
    End Sub
    Private Sub Hotd1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotd1.Leave
    End Sub

    Private Sub Hoty1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hoty1.Enter
        hoty1.SelectAll()
    End Sub
    Private Sub Hoty1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoty1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            hotd1.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            ' As in condition 1, forward from hoty1 goes to ta1 and leaves ComboBox_tat1 out of
            ' the chain.
            ta1.Focus()           '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If hoty1.SelectionStart = 0 Then
                hotd1.Focus()
            End If
        End If
    End Sub
    Private Sub Hoty1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hoty1.Leave
    End Sub

    Private Sub Ta1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ta1.Enter
        ta1.SelectAll()
    End Sub
    ''' <summary>
    ''' The ta1 handler repeats the pattern: Up or Left at the start goes to hoty1, and Down or
    ''' Enter goes to tatu1.
    ''' </summary>
    Private Sub Ta1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ta1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 38 Then
            '38=↑
            hoty1.Focus()
        End If
        If KeyCode = 40 Or KeyCode = 13 Then
            tatu1.Focus()          '40=↓
        End If
        If KeyCode = 37 Then
            '37=←
            If ta1.SelectionStart = 0 Then
                hoty1.Focus()
            End If
        End If
    End Sub

#End Region


End Class
