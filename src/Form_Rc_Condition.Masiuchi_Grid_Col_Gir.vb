' Moves keyboard focus along a fixed chain of text boxes, and fills a shared pick list and help
' label from two settings grids. Each box selects all its text on entry. Its KeyDown handler sends
' Up, or Left with the caret at the start, to the previous box, and Down or Enter to the next. The
' chain runs ta1, tatu1, tatd1, yo1, yot1, mh2, ho2, hotu2, hotd2, hoty2, ta2, tatu2, tatd2, yo2,
' yot2 and then ComboBox_Fnd_mas. Each grid's CellEnter handler stores the current cell in
' form-level fields, refills List_mas and sets Label_mes, so the grid cell entered last decides
' what both show.
Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leave on ta1 takes no action. ta1 is the head of the chain, and this file reaches it only
    ''' from tatu1, by Up or by Left at the caret start.
    ''' </summary>
    Private Sub Ta1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta1.Leave

    End Sub

    ''' <summary>
    ''' Selecting all text on entry means the first key typed replaces the old value instead of
    ''' inserting into it. It also puts SelectionStart at 0, which the Left-key test in the KeyDown
    ''' handler depends on.
    ''' </summary>
    Private Sub Tatu1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatu1.Enter
        tatu1.SelectAll()

    End Sub

    ''' <summary>
    ''' Each box below repeats this pattern with its own neighbours. To reorder the chain, change
    ''' this box's Up and Left targets together with the Down target of the box before it, or the
    ''' two directions stop matching.
    ''' </summary>
    Private Sub Tatu1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatu1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 shifts the modifier flags of KeyData down to the low bits,
        ' giving 1 for Shift, 2 for Control and 4 for Alt. For example, Shift+Enter is &H1000D,
        ' which divides to 1, and Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up leaves the box wherever the caret is. KeyCode holds no modifier bits, so Shift+Up
        ' also goes back.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            ta1.Focus()
        End If


        ' Because KeyCode drops modifier bits, Shift+Enter and Ctrl+Down move forward as well. Or
        ' evaluates both comparisons, which is harmless here since neither has side effects.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            tatd1.Focus()
        End If

        ' KeyDown fires before the box moves its caret. With the caret at 1, the first Left press
        ' only moves it to 0 and the second press jumps back. Right after entry, SelectAll has
        ' already set SelectionStart to 0, so one Left press leaves at once.
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tatu1.SelectionStart = 0 Then
                ta1.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving tatu1 neither checks nor changes its text. The same holds for every Leave handler in
    ''' this file.
    ''' </summary>
    Private Sub Tatu1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatu1.Leave

    End Sub

    ''' <summary>
    ''' Same select-on-entry behaviour as tatu1. Typing overwrites and Left jumps back immediately.
    ''' </summary>
    Private Sub Tatd1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatd1.Enter
        tatd1.SelectAll()

    End Sub
    ''' <summary>
    ''' tatd1 sits between tatu1, reached by Up or Left at the start, and yo1, reached by Down or
    ''' Enter.
    ''' </summary>
    Private Sub Tatd1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatd1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tatu1.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            yo1.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tatd1.SelectionStart = 0 Then
                tatu1.Focus()
            End If
        End If

    End Sub

    Private Sub Tatd1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatd1.Leave

    End Sub

    Private Sub Yo1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yo1.Enter
        yo1.SelectAll()
    End Sub
    ''' <summary>
    ''' yo1 goes back to tatd1 and forward to yot1, using the same caret-start rule for Left.
    ''' </summary>
    Private Sub Yo1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yo1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tatd1.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            yot1.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            If yo1.SelectionStart = 0 Then
                tatd1.Focus()
            End If
        End If

    End Sub

    Private Sub Yo1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yo1.Leave

    End Sub

    Private Sub Yot1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yot1.Enter
        yot1.SelectAll()
    End Sub
    ''' <summary>
    ''' yot1 is the last box whose name ends in 1. Down or Enter carries focus across to mh2, the
    ''' first box of the group ending in 2.
    ''' </summary>
    Private Sub Yot1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yot1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            yo1.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            ' The jump from yot1 to mh2 is the only link between the two groups in the forward
            ' direction. Mh2_KeyDown holds the matching link back to yot1.
            mh2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If yot1.SelectionStart = 0 Then
                yo1.Focus()
            End If
        End If

    End Sub
    Private Sub Yot1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yot1.Leave

    End Sub
    Private Sub Mh2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mh2.Enter
        mh2.SelectAll()
    End Sub
    ''' <summary>
    ''' mh2 returns to yot1 on Up or Left at the start, and moves on to ho2 on Down or Enter.
    ''' </summary>
    Private Sub Mh2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mh2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            yot1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            ho2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If mh2.SelectionStart = 0 Then
                yot1.Focus()
            End If
        End If

    End Sub

    Private Sub Mh2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mh2.Leave

    End Sub
    Private Sub Ho2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ho2.Enter
        ho2.SelectAll()
    End Sub
    ''' <summary>
    ''' ho2 links mh2 and hotu2, following the same rules.
    ''' </summary>
    Private Sub Ho2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ho2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            mh2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            hotu2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If ho2.SelectionStart = 0 Then
                mh2.Focus()
            End If
        End If

    End Sub
    Private Sub Ho2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ho2.Leave

    End Sub
    Private Sub Hotu2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hotu2.Enter
        hotu2.SelectAll()

    End Sub
    ''' <summary>
    ''' hotu2 links ho2 and hotd2.
    ''' </summary>
    Private Sub Hotu2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotu2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            ho2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            hotd2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hotu2.SelectionStart = 0 Then
                ho2.Focus()
            End If
        End If

    End Sub

    Private Sub Hotu2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hotu2.Leave

    End Sub
    Private Sub Hotd2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hotd2.Enter
        hotd2.SelectAll()
    End Sub
    ''' <summary>
    ''' hotd2 links hotu2 and hoty2.
    ''' </summary>
    Private Sub Hotd2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hotd2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hotu2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            hoty2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hotd2.SelectionStart = 0 Then
                hotu2.Focus()
            End If
        End If

    End Sub
    Private Sub Hotd2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hotd2.Leave

    End Sub
    Private Sub Hoty2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoty2.Enter
        hoty2.SelectAll()
    End Sub
    ''' <summary>
    ''' hoty2 hands focus to ta2. From ta2 onward the chain repeats the order of the first group:
    ''' ta, tatu, tatd, yo, yot.
    ''' </summary>
    Private Sub Hoty2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoty2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hotd2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            ta2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hoty2.SelectionStart = 0 Then
                hotd2.Focus()
            End If
        End If

    End Sub
    Private Sub Hoty2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoty2.Leave

    End Sub
    Private Sub Ta2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta2.Enter
        ta2.SelectAll()
    End Sub
    ''' <summary>
    ''' ta2 goes back to hoty2 rather than to any box of the first group, so Up from ta2 stays
    ''' inside the group ending in 2.
    ''' </summary>
    Private Sub Ta2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ta2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hoty2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            tatu2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If ta2.SelectionStart = 0 Then
                hoty2.Focus()
            End If
        End If

    End Sub
    Private Sub Ta2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ta2.Leave

    End Sub


    Private Sub Tatu2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatu2.Enter
        tatu2.SelectAll()
    End Sub
    ''' <summary>
    ''' tatu2 links ta2 and tatd2, mirroring tatu1.
    ''' </summary>
    Private Sub Tatu2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatu2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            ta2.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            tatd2.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tatu2.SelectionStart = 0 Then
                ta2.Focus()
            End If
        End If

    End Sub

    Private Sub Tatu2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatu2.Leave

    End Sub

    Private Sub Tatd2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatd2.Enter
        tatd2.SelectAll()
    End Sub
    ''' <summary>
    ''' tatd2 links tatu2 and yo2, mirroring tatd1.
    ''' </summary>
    Private Sub Tatd2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tatd2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tatu2.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            yo2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tatd2.SelectionStart = 0 Then
                tatu2.Focus()
            End If
        End If

    End Sub
    Private Sub Tatd2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tatd2.Leave

    End Sub
    Private Sub Yo2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yo2.Enter
        yo2.SelectAll()
    End Sub
    ''' <summary>
    ''' yo2 links tatd2 and yot2, mirroring yo1.
    ''' </summary>
    Private Sub Yo2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yo2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tatd2.Focus()

        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            yot2.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If yo2.SelectionStart = 0 Then
                tatd2.Focus()
            End If
        End If

    End Sub

    Private Sub Yo2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yo2.Leave

    End Sub
    Private Sub Yot2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yot2.Enter
        yot2.SelectAll()
    End Sub
    ''' <summary>
    ''' yot2 closes the chain of text boxes.
    ''' </summary>
    Private Sub Yot2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yot2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Up Then
            yo2.Focus()

        End If

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Down or Enter from yot2 is the only place in this file that moves focus to
            ' ComboBox_Fnd_mas, which ends the text-box chain.
            ComboBox_Fnd_mas.Focus()
        End If


        If KeyCode = System.Windows.Forms.Keys.Left Then
            If yot2.SelectionStart = 0 Then
                yo2.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' yot2's Leave takes no action, like every other Leave handler here.
    ''' </summary>
    Private Sub Yot2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yot2.Leave

    End Sub

    ''' <summary>
    ''' Runs each time a cell of DataGridView_Col becomes current and rebuilds the pick list and
    ''' help text for that cell. Lookup goes by column first, then row, so the same row can offer
    ''' different candidates in different columns.
    ''' </summary>
    Private Sub DataGridView_Col_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Col.CellEnter

        ' CurrentCellAddress gives the column in X and the row in Y. Both are kept in form-level
        ' fields rather than locals, so they remain set after this handler returns.
        DataGrid_Col_Cell_X = DataGridView_Col.CurrentCellAddress.X
        DataGrid_Col_Cell_Y = DataGridView_Col.CurrentCellAddress.Y
        ' The IME is switched off on every cell entry, so typed keys go in directly as plain
        ' characters rather than through composition.
        DataGridView_Col.ImeMode = ImeMode.Off

        ' Clearing first means a cell with no matching Case ends with an empty list. For example,
        ' column 1, row 0 adds nothing, so List_mas stays empty there.
        List_mas.Items.Clear()

        If DataGrid_Col_Cell_X = 0 Then
            Select Case DataGrid_Col_Cell_Y

                Case 0
                    List_mas.Items.Add("四隅のみﾌｯｸ付")
                    List_mas.Items.Add("全てﾌｯｸ付")
                    List_mas.Items.Add("全てﾌｯｸ無")

                ' Rows 1, 2, 4, 7 and 9 share one Case and each gets L1 and L2. To give one of
                ' them different choices, take it out of this list and give it its own Case.
                Case 1, 2, 4, 7, 9
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")

                Case 3
                    List_mas.Items.Add("圧接継手")
                    List_mas.Items.Add("重ね継手")

                Case 5
                    List_mas.Items.Add("する")
                    List_mas.Items.Add("しない")

                ' Some rows offer only one candidate. Rows with no Case in column 0, such as row
                ' 20, leave the list empty but still get a message further down.
                Case 6
                    List_mas.Items.Add("1/6")

                Case 8
                    List_mas.Items.Add("15d")

                Case 10
                    List_mas.Items.Add("2巻")

                Case 11
                    List_mas.Items.Add("1本掛け")
                    List_mas.Items.Add("□掛け")

                Case 12
                    List_mas.Items.Add("なし")
                    List_mas.Items.Add("＋掛け")
                    List_mas.Items.Add("×掛け")

                Case 13
                    List_mas.Items.Add("1.0")

                Case 14
                    List_mas.Items.Add("1.5巻")
                    List_mas.Items.Add("1.0巻")

                Case 15
                    List_mas.Items.Add("50d")

                ' Rows 16 and 19 share one Case and get the same single entry.
                Case 16, 19
                    List_mas.Items.Add("20巻")

                Case 17
                    List_mas.Items.Add("1.0巻")

                Case 18
                    List_mas.Items.Add("100d")


            End Select


        ElseIf DataGrid_Col_Cell_X = 1 Then
            ' Column 1 has candidates only on rows 1, 3, 5, 7, 8, 9, 11, 12, 15 and 18. Rows 15
            ' and 18 add the same entry in separate Cases.
            Select Case DataGrid_Col_Cell_Y

                Case 1
                    List_mas.Items.Add("10d")

                Case 3
                    List_mas.Items.Add("L1")

                Case 5
                    List_mas.Items.Add("1段落のみ")

                Case 7
                    List_mas.Items.Add("15d")

                Case 8
                    List_mas.Items.Add("D'")

                Case 9
                    List_mas.Items.Add("150")

                Case 11
                    List_mas.Items.Add("HOOP形態に含める")
                    List_mas.Items.Add("HOOP形態に含めない")

                Case 12
                    List_mas.Items.Add("D10@500")

                Case 15
                    List_mas.Items.Add("2角")

                Case 18
                    List_mas.Items.Add("2角")

            End Select


        ElseIf DataGrid_Col_Cell_X = 2 Then
            ' Column 2 has candidates only on rows 1 and 7. Any column from 3 up falls through
            ' every branch and leaves List_mas empty.
            Select Case DataGrid_Col_Cell_Y

                Case 1
                    List_mas.Items.Add("L1")

                Case 7
                    List_mas.Items.Add("400")

            End Select


        End If

        ' Reset before the chain so that a cell with no message shows an empty label instead of
        ' the text from the previously entered cell.
        Label_mes.Text = ""

        ' The chain tests column and row pairs in order and stops at the first match. Each pair
        ' appears once, so the order does not change the result. Some cells have a message but no
        ' candidates, such as column 2, row 5. Others have candidates but no message, such as
        ' column 1, row 5.
        If DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 0 Then
            Label_mes.Text = "柱頭のﾌｯｸを拾う条件： <入力値>(計算条件)をListBOXから選択してください"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 1 Then
            Label_mes.Text = "柱頭ｶｺﾞ筋を自動的に拾う条件： 柱頭のﾊﾟﾈﾙｿﾞｰﾝ長さが<入力値>(計算条件)未満の場合、自動的にｶｺﾞ筋にて積算します。"

        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 1 Then
            Label_mes.Text = "柱頭ｶｺﾞ筋を自動的に拾う条件： 柱頭筋のﾊﾟﾈﾙｿﾞｰﾝへののみこみ長。"

        ElseIf DataGrid_Col_Cell_X = 2 And DataGrid_Col_Cell_Y = 1 Then
            Label_mes.Text = "柱頭ｶｺﾞ筋を自動的に拾う条件： 柱頭筋とｶｺﾞ筋の重ね長。"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 2 Then
            Label_mes.Text = "柱頭ｶｺﾞ筋の定着長： 柱頭ｶｺﾞ筋は<入力値>(計算条件)の定着長を拾います。"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 3 Then
            Label_mes.Text = "主筋の継手形式：  <入力値>(計算条件)をListBOXから選択してください"

        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 3 Then
            Label_mes.Text = "主筋の継手長：  重ね継手の場合のみ有効。<入力値>(計算条件)をListBOXから選択してください"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 5 Then
            Label_mes.Text = "異径圧接：  上下階で主筋径が異なる場合、<異径圧接>とするか<各々定着>とするかを指定します。但し2段落ちの場合は<各々定着>"

        ElseIf DataGrid_Col_Cell_X = 2 And DataGrid_Col_Cell_Y = 5 Then
            Label_mes.Text = "異径圧接：  上階での継手位置、梁天＋<mm> "

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 6 Then
            Label_mes.Text = "主筋連続： 上下主筋を連続と判断する場合の主筋勾配の許容値。<入力値>(計算条件)以下であれば連続と判断"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 7 Then
            ' Row 7 has a message in all three columns. Columns 1 and 2 share identical text.
            Label_mes.Text = "主筋定着： ﾊﾟﾈﾙｿﾞｰﾝを含めての主筋定着筋の長さを指定"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 7 Then
            Label_mes.Text = "主筋定着： ﾊﾟﾈﾙｿﾞｰﾝを越えての主筋の余長を指定"
        ElseIf DataGrid_Col_Cell_X = 2 And DataGrid_Col_Cell_Y = 7 Then
            Label_mes.Text = "主筋定着： ﾊﾟﾈﾙｿﾞｰﾝを越えての主筋の余長を指定"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 8 Then
            Label_mes.Text = "主筋(1/2)定着： 柱の1/2で止まる主筋の余長を指定"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 8 Then
            Label_mes.Text = "主筋(1/2)定着： 柱の1/2で止まる主筋の余長を指定。(D')は柱の有効せいだが、略算でDxDyの大きい方を採用"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 9 Then
            Label_mes.Text = "柱脚筋定着： 定着長を指定"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 9 Then
            Label_mes.Text = "柱脚筋定着： 基礎下端位置からの余長を指定"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 10 Then
            Label_mes.Text = "段差部HOOP： 上下で断面が異なり､主筋連続とする場合の端部HOOPの巻本数を指定"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 11 Then
            Label_mes.Text = "中子HOOP： 中子筋を1本掛けで拾うか□HOOP形状で拾うかを指定します"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 11 Then
            Label_mes.Text = "中子HOOP： 中子筋をHOOP形態(溶接閉鎖筋･ｽﾊﾟｲﾗﾙ筋)の数量として計上するか否かを指定します"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 12 Then
            Label_mes.Text = "ﾀﾞｲﾔ筋： ﾀﾞｲﾔ筋の有無。形状を指定します"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 12 Then
            Label_mes.Text = "ﾀﾞｲﾔ筋： ﾀﾞｲﾔ筋を,Dxx@xxx形式で指定します"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 13 Then
            Label_mes.Text = "ﾊﾟﾈﾙHOOP＠倍率： ﾊﾟﾈﾙｿﾞｰﾝのHOOPの＠を,柱HOOPの＠の倍率で指定します"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 14 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ端部余巻： ｽﾊﾟｲﾗﾙ筋の端部の余巻を指定します"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 15 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ継手： ｽﾊﾟｲﾗﾙ筋に継手を設ける場合の重ね継手長を指定します"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 15 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ継手： ＜角型＞の場合の継手の追加条件"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 16 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ加工単位： ｽﾊﾟｲﾗﾙ筋の1組の加工単位の巻数を指定します。(継手か所数算出用)"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 17 Then
            ' Rows 17, 18 and 19 in column 0 and row 18 in column 1 all receive identical text.
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ(高強度)余巻： ｽﾊﾟｲﾗﾙ筋(高強度)は、それでないｽﾊﾟｲﾗﾙの条件を採用します"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 18 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ(高強度)余巻： ｽﾊﾟｲﾗﾙ筋(高強度)は、それでないｽﾊﾟｲﾗﾙの条件を採用します"
        ElseIf DataGrid_Col_Cell_X = 1 And DataGrid_Col_Cell_Y = 18 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ(高強度)余巻： ｽﾊﾟｲﾗﾙ筋(高強度)は、それでないｽﾊﾟｲﾗﾙの条件を採用します"
        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 19 Then
            Label_mes.Text = "ｽﾊﾟｲﾗﾙ(高強度)余巻： ｽﾊﾟｲﾗﾙ筋(高強度)は、それでないｽﾊﾟｲﾗﾙの条件を採用します"

        ElseIf DataGrid_Col_Cell_X = 0 And DataGrid_Col_Cell_Y = 20 Then
            ' Row 20 is the highest row with a message, and only its column 0 has one.
            Label_mes.Text = "基礎柱の増打ち厚さをmmで入力します。"
        End If


    End Sub

    ''' <summary>
    ''' Runs on each cell entry in DataGridView_Gir, filling the same List_mas and Label_mes as the
    ''' column grid. Lookup here goes by row first, then column, and the help text depends on the
    ''' row alone.
    ''' </summary>
    Private Sub DataGridView_Gir_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Gir.CellEnter

        DataGrid_Gir_Cell_X = DataGridView_Gir.CurrentCellAddress.X 'セルX座標
        DataGrid_Gir_Cell_Y = DataGridView_Gir.CurrentCellAddress.Y 'セルY座標
        ' As in the column grid, the IME is turned off on each entry.
        DataGridView_Gir.ImeMode = ImeMode.Off

        ' Cleared first, so a cell outside the cases below leaves an empty list. For example, row
        ' 9 in column 3 gets nothing.
        List_mas.Items.Clear()

        If DataGrid_Gir_Cell_Y = 0 Then
            Select Case DataGrid_Gir_Cell_X
                ' Rows 0 and 1 are separate branches with identical entries, so either can be
                ' changed without affecting the other.
                Case 0, 1, 2
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L3")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 1 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L3")
            End Select

        ElseIf DataGrid_Gir_Cell_Y = 2 Then
            Select Case DataGrid_Gir_Cell_X
                ' Rows 2 through 6 give candidates only in column 0. Columns 1 and 2 of those rows
                ' leave the list empty.
                Case 0
                    List_mas.Items.Add("La")
                    List_mas.Items.Add("Lb")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 3 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0
                    List_mas.Items.Add("3/4")
                    List_mas.Items.Add("1/2")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 4 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0
                    List_mas.Items.Add("La")
                    List_mas.Items.Add("Lb")
                    List_mas.Items.Add("L3h")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 5 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0
                    List_mas.Items.Add("8d")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 6 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0
                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("8d")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 7 Then
            Select Case DataGrid_Gir_Cell_X
                ' From row 7 to row 21, columns 0, 1 and 2 share each row's candidates.
                Case 0, 1, 2
                    List_mas.Items.Add("15d")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 8 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("20d")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 9 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("圧接継手")
                    List_mas.Items.Add("機械継手")
                    List_mas.Items.Add("重ね継手")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 10 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("しない")
                    List_mas.Items.Add("する")

            End Select


        ElseIf DataGrid_Gir_Cell_Y = 11 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("1/6")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 12 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("2巻")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 13 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("1本掛け")
                    List_mas.Items.Add("□掛け")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 14 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("30")
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 15 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("150")
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 16 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("D10")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 17 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("1000")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 18 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("50")
                    List_mas.Items.Add("60")

            End Select


        ElseIf DataGrid_Gir_Cell_Y = 19 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("50")
                    List_mas.Items.Add("60")
                    List_mas.Items.Add("100")
                    List_mas.Items.Add("150")
            End Select

        ElseIf DataGrid_Gir_Cell_Y = 20 Then
            ' List order is just the order of the Add calls, so row 20 shows 100 before 50, while
            ' rows 18 and 19 run upward.
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("100")
                    List_mas.Items.Add("50")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 21 Then
            Select Case DataGrid_Gir_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("70未満")

            End Select

        ElseIf DataGrid_Gir_Cell_Y = 22 Then
            ' Row 22 adds its two entries without checking the column, so every column of that row
            ' gets them, not only columns 0 to 2.
            List_mas.Items.Add("拾う")
            List_mas.Items.Add("拾わない")

        End If

        ' Cleared before the Select so that a row above 22 shows nothing instead of the previous
        ' cell's text.
        Label_mes.Text = ""

        ' The message is chosen by row only, so every column of a row shares one explanation. In
        ' the column grid, by contrast, column and row are both tested.
        Select Case DataGrid_Gir_Cell_Y

            Case 0
                Label_mes.Text = "梁上端主筋の基本定着長を入力： <入力値>(計算条件)をListBOXから選択してください"
            Case 1
                Label_mes.Text = "梁下端主筋の基本定着長を入力： <入力値>(計算条件)をListBOXから選択してください"

            Case 2
                Label_mes.Text = "梁主筋の仕口内の水平定着長の最低長さ。La Lb係数にて指定"

            Case 3
                Label_mes.Text = "梁主筋の仕口内の水平定着長の最低長さ。仕口幅（柱せい・梁幅）に対する割合　分数にて指定"

            Case 4
                Label_mes.Text = "梁主筋（下端）の仕口内の水平定着長の最低長さ。。La Lb係数にて指定"

            Case 5
                Label_mes.Text = "梁主筋の仕口内のテール長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 6
                Label_mes.Text = "最上階上端主筋の仕口内のテール長（大梁を想定）。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 7
                Label_mes.Text = "端部のｶｯﾄｵﾌ筋の余長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 8
                Label_mes.Text = "中央のｶｯﾄｵﾌ筋の余長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 9
                Label_mes.Text = "主筋の継手形式： <入力値>(計算条件)をListBOXから選択してください"

            Case 10
                Label_mes.Text = "連続する他の梁と主筋径が異なる場合： <入力値>(計算条件)をListBOXから選択してください"

            Case 11
                Label_mes.Text = "連続する他の梁と主筋を連続させる条件： 分数（ﾚﾍﾞﾙ差÷水平長）にて指定"

            Case 12
                Label_mes.Text = "段差部STP： 隣の梁と断面が異なり､主筋連続とする場合の端部STPの巻本数を指定"

            Case 13
                Label_mes.Text = "中子STP： 中子筋を1本掛けで拾うか□(閉塞)形状で拾うかを指定します"

            Case 14
                Label_mes.Text = "腹筋の定着長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 15
                Label_mes.Text = "腹筋の継手長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 16
                Label_mes.Text = "幅止筋・吊筋の径"

            Case 17
                Label_mes.Text = "幅止筋・吊筋のピッチ。直接(mm)で指定"

            Case 18
                Label_mes.Text = "基礎梁となる場合の捨ｺﾝｸﾘｰﾄ厚さ。直接(mm)で指定"

            Case 19
                Label_mes.Text = "基礎梁となる場合の砕石地業の厚さ。直接(mm)で指定"

            Case 20
                Label_mes.Text = "基礎梁となる場合の地業の片側あたりの出幅。直接(mm)で指定"

            Case 21
                Label_mes.Text = "指定高さ未満の場合は、無筋とする"

            ' Row 22 is the last row with both candidates and a message.
            Case 22
                Label_mes.Text = "地業があり、かつ、GL下数量が存在する場合"


        End Select
    End Sub

End Class
