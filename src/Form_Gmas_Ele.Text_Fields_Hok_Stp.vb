' Edits element data for this form: choosing a row in List_no, or leaving the code fields, loads
' an element through Gmas_Ele_Get and shows it through Set_Ele_Text. Before List_no or bfu loads
' or takes a new code, Put_data(0) is called if bfu holds one. The trimmed first 10 characters of
' a list row are used as the element code by the select, copy and delete paths. A right-click menu
' copies a code, pastes that element's values onto the current code, or deletes the selected
' element's temp file and list row. The other handlers move focus between fields by key, and End
' closes the form. Option Strict Off lets the Short, Object and MsgBoxResult assignments below
' convert implicitly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Gmas_Ele
    Inherits System.Windows.Forms.Form
#Region " その他 "

	'**********************************************************************************
	'　機能：エレメントデータ説明
	'　引数：
	'　戻値：
	'**********************************************************************************
	Private Sub Set_Ele_Text()
        ' Called with 0 here and with 1 after a delete. The assignments that follow then overwrite
        ' the controls with the module-level Gmas_ values. Most calls to this routine come right
        ' after Gmas_Ele_Get, so the controls show whatever that call left in those values.
        Call Clr_Text(0)


        ' Each control takes its value through Text, so text boxes and combo boxes are filled the
        ' same way. The order only matters where a control is assigned twice; then the later
        ' assignment is the one that shows.
        com.Text = Gmas_Com             'コメント
        Combo_Kis.Text = Gmas_Kis            '配置
        Combo_pos.Text = Gmas_pos            '位置
        Www.Text = Gmas_Www             '幅
        Ddd.Text = Gmas_Ddd             '深さ
        Lll.Text = Gmas_Lll             '高さ
        Slb.Text = Gmas_Slb             'スラブ天端筋下面間隔
        stc.Text = Gmas_Cig_Stc        'c/c切梁方向間隔
        sai.Text = Gmas_Cig_Sai        'c/c腹起材方向間隔
        dew.Text = Gmas_Cig_Dew        '山止め壁⋯心面⋯間隔

        Zcon.Text = Gmas_Zcon            'コンクリート強度
        Zwak.Text = Gmas_Zwak            'コンクリート強度

        hok_k.Text = Gmas_Hok_k          '主筋径
        Combo_hok_z.Text = Gmas_Hok_z        '主筋材質
        hok_p.Text = Gmas_Hok_p          '主筋ピッチ
        hok_n.Text = Gmas_Hok_n          '主筋本数
        Combo_hok_j.Text = Gmas_Hok_jnt      '継ぎ手形式
        hok_jnl.Text = Gmas_Hok_jnl         '継ぎ手長さ
        hok_teL_i.Text = Gmas_Hok_teL_i        '配筋定着長i端
        Combo_hok_teT_i.Text = Gmas_Hok_teT_i      '配筋定着長形式i端
        hok_teL_j.Text = Gmas_Hok_teL_j        '配筋定着長j端
        Combo_hok_teT_j.Text = Gmas_Hok_teT_j      '配筋定着長形式j端

        Combo_stp_typ.Text = Gmas_Stp_typ        '帯筋タイプ
        stp_k.Text = Gmas_Stp_k          '帯筋径
        Combo_stp_z.Text = Gmas_Stp_z        '帯筋材質
        stp_p.Text = Gmas_Stp_p          '帯筋ピッチ
        stp_k.Text = Gmas_Stp_k          '帯筋径
        Combo_stp_z.Text = Gmas_Stp_z        '帯筋材質
        stp_tei_boz.Text = Gmas_Stp_tei_boz      '帯筋定着⋯墓⋯
        stp_tei_slb.Text = Gmas_Stp_tei_slb      '帯筋定着スラブ内

        har_k.Text = Gmas_Har_k              '腹筋径
        Combo_har_z.Text = Gmas_Har_z            '腹筋材質
        har_p.Text = Gmas_Har_p              '腹筋ピッチ
        har_n.Text = Gmas_Har_n              '腹筋本数
        Combo_har_j.Text = Gmas_Har_jnt          '継ぎ手形式
        har_jnl.Text = Gmas_Har_jnl             '継ぎ手長さ
        har_teL.Text = Gmas_Har_teL            '定着長

        hab_k.Text = Gmas_Hab_k              '補強筋径
        Combo_hab_z.Text = Gmas_Hab_z            '補強筋材質
        hab_p.Text = Gmas_Hab_p              '補強筋ピッチ
        hab_n.Text = Gmas_Hab_n              '補強筋本数

    End Sub

    ''' <summary>
    ''' Switching rows is a three-step sequence: hand the element still on screen to Put_data(0),
    ''' copy the new row's code into bfu, then load and display that code. The guard on bfu means
    ''' nothing is handed off the first time, while bfu is still empty.
    ''' </summary>
    Private Sub List_no_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_no.Click

        '前のデータをメモリーに書き込む
        If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)

        ' SelectedIndex is -1 when the click selected no row; Items(-1) would throw, so the
        ' handler stops here, after the previous element has already been handed to Put_data.
        If List_no.SelectedIndex < 0 Then Exit Sub

        ' Example: the row "C1        300x600" gives Left(...,10) = "C1        " and Trim gives
        ' "C1". Setting bfu here also makes the guard above true on the next switch, so this
        ' element is handed to Put_data(0) then.
        bfu.Text = Trim(VB.Left(List_no.Items(List_no.SelectedIndex), 10))  '区分符号にデータをコピー

        ' bfu.Text is filled before the load, so the code on screen and the data shown by
        ' Set_Ele_Text refer to the same element.
        Call Gmas_Ele_Get(bfu.Text)  'エレメントデータ説明

        '区分是正
        Call Set_Ele_Text() '各テキストボックスにデータをセット

    End Sub

    ''' <summary>
    ''' KeyDown runs before the list moves its own selection, so the row one above or below
    ''' SelectedIndex is the one being moved to, and it is loaded here. At the first or last row
    ''' nothing is loaded. These paths call Put_data(0) before bfu.Text changes.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        ' KeyCode leaves out modifier bits, so Shift+Up or Ctrl+Down still match the cases below.
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Up
                ' On the first row (index 0) there is no row above, so nothing is saved or loaded
                ' and the list moves on its own.
                If List_no.SelectedIndex > 0 Then
                    If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)
                    ' Same 10-character code rule as a click, applied to the neighbouring row.
                    bfu.Text = VB.Trim(VB.Left(List_no.Items(List_no.SelectedIndex - 1), 10))   '区分符号にデータをコピー
                    Call Gmas_Ele_Get(bfu.Text)  'エレメントデータ説明
                    '区分是正
                    Call Set_Ele_Text() '各テキストボックスにデータをセット
                End If
            Case System.Windows.Forms.Keys.Down
                ' Count - 1 is the last index. On an empty list this is -1 and SelectedIndex is
                ' also -1, so the test fails and nothing happens.
                If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                    If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)
                    bfu.Text = VB.Trim(VB.Left(List_no.Items((List_no.SelectedIndex + 1)), 10))   '区分符号にデータをコピー
                    Call Gmas_Ele_Get(bfu.Text)  'エレメントデータ説明
                    '区分是正
                    Call Set_Ele_Text() '各テキストボックスにデータをセット
                End If
            Case Else
                '何もしない
        End Select
    End Sub

    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2; Left (&H100000)
        ' gives 1 and Middle (&H400000) gives 4. Left and right held together give 3, which does
        ' not open the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'マウスの右クリック
        If Button = 2 Then
            'ListBoxのContextMenuStripプロパティと同等のContextMenuStripを開く
            Dim ptDisplay As Point = System.Windows.Forms.Control.MousePosition
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) expects, so the menu opens at the pointer wherever the
            ' list sits on the form.
            ContextMenuStrip3.Show(ptDisplay)
        End If

    End Sub

    ''' <summary>
    ''' Copy only records the code in List_no_Copy_fu; no data is read until paste. The source is
    ''' therefore fixed by code, not by a snapshot of its values.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        '右クリックのコピーを選択

        If List_no.SelectedIndex < 0 Then Exit Sub

        '長さをチェック
        If Len(Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            ' The copy is taken only when the trimmed row is longer than 10 characters, that is,
            ' when text follows the code area. For a shorter row, List_no_Copy_fu keeps whatever
            ' code was copied before.
            List_no_Copy_fu = Trim(Mid$(List_no.Items(List_no.SelectedIndex), 1, 10))    'エレメント符号
        End If

    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        Dim taitl As String = "部材定義"
        Dim message As String
        Dim C_Msg As MsgBoxResult

        ' Len(Trim(...)) is 0 for an empty or all-space code, and also for Nothing, because Visual
        ' Basic's Trim returns an empty string for Nothing. So paste needs a prior copy.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            message = "コピー元が指定されていません。"
            C_Msg = MessageBox.Show(message, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        message = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
        ' MessageBox.Show returns a DialogResult and is stored in a MsgBoxResult. The Yes test
        ' below works because both enums give Yes the value 6.
        C_Msg = MessageBox.Show(message, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If C_Msg = MsgBoxResult.Yes Then
            ' Loads the source element's values, but bfu is not changed. The list row written by
            ' List_no_Up is therefore the current code's row, filled with the source's position,
            ' width, depth and comment. Example: bfu "C2", copied "C1" gives row C2 with C1's
            ' values.
            Call Gmas_Ele_Get(List_no_Copy_fu)  'エレメントデータ説明
            Call Set_Ele_Text() '各テキストボックスにデータをセット
            Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")
            ' The display is refreshed a second time after List_no_Up, so the controls show the
            ' values as they stand after that call.
            Call Set_Ele_Text() '各テキストボックスにデータをセット
        ElseIf C_Msg = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click

        Dim taitl As String = "部材定義"
        Dim message As String
        Dim C_Msg As MsgBoxResult

        Dim Fname, Ident_Code As String

        'データチェック デリートする区分符号がセットされているか
        Ident_Code = ""
        ' With no selection Ident_Code stays "", and the check below stops the delete with a
        ' message instead of indexing Items(-1).
        If List_no.SelectedIndex >= 0 Then Ident_Code = Trim(VB.Left(List_no.Items(List_no.SelectedIndex), 10))
        If Len(Trim(Ident_Code)) <= 0 Then
            message = "削除符号が指定されていません。"
            C_Msg = MessageBox.Show(message, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        message = "< " & Ident_Code & " >を削除します。よろしいですか？"
        C_Msg = MessageBox.Show(message, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If C_Msg = MsgBoxResult.Yes Then
            ' Each element has its own file under Data_Dir\Temp, named from Set_Ident_Code applied to
            ' the code: Data_Dir, then "\Temp\Gmas_Ele_", the converted code and ".tmp".
            Fname = Data_Dir & "\Temp\Gmas_Ele_" & Set_Ident_Code(Ident_Code) & ".tmp"

            ' Dir returns an empty string when no file matches, so Kill only runs for an existing
            ' file; Kill on a missing path would raise an error. An element with no temp file is
            ' still removed from the list.
            If Len(Dir(Fname)) > 0 Then
                Kill(Fname)
            End If

            ' Nothing changes the selection between the check above and this line, so the row
            ' removed is the one whose code was confirmed.
            List_no.Items.RemoveAt(List_no.SelectedIndex)

            ' Argument 1 here versus the 0 used in Set_Ele_Text. Unlike the load paths, nothing is
            ' loaded afterwards, so the form is left without a current element's data.
            Call Clr_Text(1)    'すべて消去　テキストボックス消去
        ElseIf C_Msg = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub
#End Region
#Region " 区分 配置 位置 コメント "
    ''' <summary>
    ''' MsgBox style 0 shows an OK button only. The arguments are passed ByRef as Object, so callers
    ''' hand over Object variables.
    ''' </summary>
    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, 0, taitl)
    End Sub

    ''' <summary>
    ''' The element on screen is passed to Put_data(0) as soon as the code field gets focus, before
    ''' the user can overwrite bfu. Typing a new code and leaving then loads the new element without
    ''' losing edits to the old one.
    ''' </summary>
    Private Sub bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter

        '区分符号
        '前のデータをメモリーに書き込む
        If Len(Trim(bfu.Text)) > 0 Then
            Call Put_data(0)
        End If

        ' Selecting the whole code lets a new code replace it by typing.
        bfu.SelectAll()

    End Sub

    Private Sub bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        '区分符号


        Select Case KeyCode

            ' End closes the form from this field, as in every field's KeyDown below, instead of
            ' moving the caret to the end of the text.
            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' Down and Enter both move to Copy_fu, the next field in the keyboard order.
                Copy_fu.Focus()

            Case Else

        End Select
    End Sub

    Private Sub bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave

        '区分符号
        Dim taitl As Object
        Dim message As Object

        ' An empty code loads nothing and writes no list row, so leaving a blank code field is a
        ' no-op.
        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub

        '長さをチェック
        If Len(Trim(bfu.Text)) > 10 Then
            message = "半角10文字を超えています"
            taitl = "区分入力"
            Call Msg_Box(message, taitl)
            Exit Sub
        End If


        ' Load, display, then write the row: List_no_Up reads Combo_pos, Www, Ddd and com, so
        ' Set_Ele_Text must fill them first or the row would get the previous element's values.
        Call Gmas_Ele_Get(bfu.Text)  'エレメントデータ説明
        '区分是正
        Call Set_Ele_Text() '各テキストボックスにデータをセット

        ' The last argument is always an empty string in this file.
        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")

    End Sub

    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub

    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Up,
                  System.Windows.Forms.Keys.Home
                ' Up and Home both return to bfu, since bfu is the field before Copy_fu.
                bfu.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                com.Focus()

            Case System.Windows.Forms.Keys.Left

                ' Left leaves the field only when the caret is already at position 0. Elsewhere it
                ' still moves the caret inside the text. The same rule holds in the fields below.
                If Copy_fu.SelectionStart = 0 Then
                    bfu.Focus()
                End If

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Leaving Copy_fu loads the element named there, but the list row is written under bfu.Text.
    ''' The current element thus takes on that element's values, much as paste does, without a
    ''' confirmation.
    ''' </summary>
    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave

        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub

        ' Copy_fu.Text is passed without trimming, unlike the codes taken from list rows.
        Call Gmas_Ele_Get(Copy_fu.Text)  'エレメントデータ説明
        '区分是正
        Call Set_Ele_Text() '各テキストボックスにデータをセット

        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")

    End Sub
    '.....................................................................................
    Private Sub com_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles com.Enter
        com.SelectAll()
    End Sub

    Private Sub com_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles com.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Copy_fu.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Combo_pos.Focus()

            Case System.Windows.Forms.Keys.Left
                If com.SelectionStart = 0 Then
                    Copy_fu.Focus()
                End If

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Rewrites the current row whenever the comment field loses focus, so comment edits show in
    ''' the list at once.
    ''' </summary>
    Private Sub com_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles com.Leave
        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")
    End Sub

    Private Sub Combo_pos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                Ddd.Focus()

            Case System.Windows.Forms.Keys.Left
                ' ComboBox.SelectionStart refers to its edit text, so Left leaves only from the
                ' start of the typed text, as in the text boxes.
                If Combo_pos.SelectionStart = 0 Then
                    com.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub Combo_pos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_pos.Leave
        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")
    End Sub

    Private Sub Ddd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ddd.Enter
        Ddd.SelectAll()
    End Sub

    Private Sub Ddd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Ddd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Combo_pos.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' From Ddd, focus goes to Www and then Slb, following Enter and Down.
                Www.Focus()

            Case System.Windows.Forms.Keys.Left
                If Ddd.SelectionStart = 0 Then
                    Combo_pos.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub Ddd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ddd.Leave
        ' Rewrites the list row with the edited depth as soon as focus leaves.
        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")
    End Sub

    Private Sub Www_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Www.Enter
        Www.SelectAll()
    End Sub

    Private Sub Www_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Www.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Ddd.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Slb.Focus()

            Case System.Windows.Forms.Keys.Left
                If Www.SelectionStart = 0 Then
                    Ddd.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub Www_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Www.Leave
        ' Rewrites the list row with the edited width as soon as focus leaves.
        Call List_no_Up(bfu.Text, Combo_pos.Text, Www.Text, Ddd.Text, com.Text, "")
    End Sub

    Private Sub Slb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slb.Enter
        Slb.SelectAll()
    End Sub

    Private Sub Slb_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Slb.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Www.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Lll.Focus()

            Case System.Windows.Forms.Keys.Left
                If Slb.SelectionStart = 0 Then
                    Www.Focus()
                End If


            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Slb is not among the values passed to List_no_Up, so leaving it leaves the list row
    ''' unchanged; the same holds for the empty Leave handlers that follow.
    ''' </summary>
    Private Sub Slb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slb.Leave
    End Sub

    Private Sub Lll_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lll.Enter
        Lll.SelectAll()
    End Sub

    Private Sub Lll_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Lll.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Slb.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Zcon.Focus()

            Case System.Windows.Forms.Keys.Left
                If Lll.SelectionStart = 0 Then
                    Slb.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub Lll_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lll.Leave
    End Sub

    Private Sub Zcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zcon.Enter
        ' The field name is stored before Set_ListBox_Master runs, so that call sees "Zcon" and
        ' not the name left by the last field entered.
        Master_Potision = "Zcon"
        Call Set_ListBox_Master()
        Zcon.SelectAll()
    End Sub
    Private Sub Zcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zcon.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                ' Up and Left from Zcon go to dew, not to Lll, which precedes it in the Enter/Down
                ' order.
                dew.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Zwak.Focus()

            Case System.Windows.Forms.Keys.Left
                If Zcon.SelectionStart = 0 Then
                    dew.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub Zcon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zcon.Leave
    End Sub
    '............................................................

    Private Sub Zwak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zwak.Enter
        ' Same order as in Zcon_Enter: set the field name, then call Set_ListBox_Master.
        Master_Potision = "Zwak"
        Call Set_ListBox_Master()
        Zwak.SelectAll()
    End Sub

    Private Sub Zwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zwak.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode


            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Zcon.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' Down and Enter leave the concrete fields and enter the main bar fields at hok_k.
                hok_k.Focus()

            Case System.Windows.Forms.Keys.Left
                If Zwak.SelectionStart = 0 Then
                    Zcon.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub Zwak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zwak.Leave

    End Sub

#End Region
#Region " Hok(主筋) "

    ''' <summary>
    ''' A bar size field is kept starting with "D": text of at most one non-space character, e.g. ""
    ''' or "X", becomes "D". Text such as "D13" is left unchanged.
    ''' </summary>
    Private Sub hok_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_k.Enter
        'DとD以外のアルファベットを入れさせない
        If Len(Trim(hok_k.Text)) <= 1 Then hok_k.Text = "D"
        ' Selection begins after index 0, so typing replaces only the part after "D"; for "D13"
        ' the typed digits overwrite "13" and the "D" stays.
        hok_k.SelectionStart = 1
        hok_k.SelectionLength = Len(hok_k.Text)
        hok_k.Focus()
    End Sub

    Private Sub hok_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                ' Up from the first main bar field returns to Zwak, the last concrete field.
                Zwak.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Combo_hok_z.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_k.SelectionStart = 0 Then
                    Zwak.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub hok_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_k.Leave
    End Sub

    Private Sub Combo_hok_z_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hok_z.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            ' Enter is the only key that leaves this combo box forward; Up and Down stay with the
            ' combo's items.
            Case System.Windows.Forms.Keys.Enter
                hok_p.Focus()

            Case System.Windows.Forms.Keys.Left
                ' Left from the start of the material's text returns to hok_k, the field before
                ' it.
                If Combo_hok_z.SelectionStart = 0 Then
                    hok_k.Focus()
                End If


            Case Else
        End Select
    End Sub

    Private Sub hok_p_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_p.Enter
        hok_p.SelectAll()
    End Sub

    Private Sub hok_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_p.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Combo_hok_z.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                hok_n.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_p.SelectionStart = 0 Then
                    Combo_hok_z.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub hok_p_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_p.Leave
    End Sub

    Private Sub hok_n_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_n.Enter
        hok_n.SelectAll()
    End Sub

    Private Sub hok_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                hok_p.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' From hok_n, Down and Enter go to the joint combo box, where only Enter moves on
                ' to hok_jnl.
                Combo_hok_j.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_n.SelectionStart = 0 Then
                    hok_p.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub hok_n_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_n.Leave
    End Sub

    Private Sub Combo_hok_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hok_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                hok_jnl.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_hok_j.SelectionStart = 0 Then
                    hok_n.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub hok_jnl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_jnl.Enter
        hok_jnl.SelectAll()
    End Sub

    Private Sub hok_jnl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_jnl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Combo_hok_j.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' The anchorage lengths come next: hok_teL_i, then hok_teL_j, then the two
                ' anchorage type combo boxes.
                hok_teL_i.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_jnl.SelectionStart = 0 Then
                    Combo_hok_j.Focus()
                End If

            Case Else

        End Select
    End Sub

    Private Sub hok_jnl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_jnl.Leave
    End Sub

    Private Sub hok_teL_i_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_teL_i.Enter
        hok_teL_i.SelectAll()
    End Sub

    Private Sub hok_teL_i_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_teL_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                hok_jnl.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                hok_teL_j.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_teL_i.SelectionStart = 0 Then
                    hok_jnl.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub hok_teL_i_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_teL_i.Leave
    End Sub

    Private Sub hok_teL_j_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_teL_j.Enter
        hok_teL_j.SelectAll()
    End Sub

    Private Sub hok_teL_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hok_teL_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                hok_teL_i.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' Down and Enter go to Combo_hok_teT_i after hok_teL_j, so both lengths are
                ' entered before both types.
                Combo_hok_teT_i.Focus()

            Case System.Windows.Forms.Keys.Left
                If hok_teL_j.SelectionStart = 0 Then
                    hok_teL_i.Focus()
                End If

            Case Else

        End Select
    End Sub

    Private Sub hok_teL_j_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hok_teL_j.Leave
    End Sub

    Private Sub Combo_hok_teT_i_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hok_teT_i.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                ' Enter moves from the i-end type to the j-end type, then on to the hoop fields at
                ' Combo_stp_typ.
                Combo_hok_teT_j.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_hok_teT_i.SelectionStart = 0 Then
                    ' Left from the i-end type returns to hok_teL_i, not to hok_teL_j, which comes
                    ' before it in the Enter order.
                    hok_teL_i.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub Combo_hok_teT_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hok_teT_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                Combo_stp_typ.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_hok_teT_j.SelectionStart = 0 Then
                    ' Left from the j-end type returns to its matching length field, hok_teL_j.
                    hok_teL_j.Focus()
                End If

            Case Else

        End Select
    End Sub

#End Region
#Region " Stp(帯筋) "

    Private Sub Combo_stp_typ_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_stp_typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                ' Enter moves from the hoop type to the hoop size field stp_k.
                stp_k.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_stp_typ.SelectionStart = 0 Then
                    hok_k.Focus()
                End If
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Same "D" rule as hok_k: a blank or one-character value becomes "D", and the selection starts
    ''' after it.
    ''' </summary>
    Private Sub stp_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k.Enter
        'DとD以外のアルファベットを入れさせない
        If Len(Trim(stp_k.Text)) <= 1 Then stp_k.Text = "D"
        stp_k.SelectionStart = 1
        stp_k.SelectionLength = Len(stp_k.Text)
        stp_k.Focus()
    End Sub

    Private Sub stp_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                ' Up and Left from stp_k go to hok_k, the first main bar field.
                hok_k.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Combo_stp_z.Focus()

            Case System.Windows.Forms.Keys.Left
                If stp_k.SelectionStart = 0 Then
                    hok_k.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub stp_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k.Leave
    End Sub

    Private Sub Combo_stp_z_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_stp_z.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                stp_p.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_stp_z.SelectionStart = 0 Then
                    stp_k.Focus()
                End If


            Case Else

        End Select

    End Sub

    Private Sub stp_p_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p.Enter
        stp_p.SelectAll()
    End Sub

    Private Sub stp_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_p.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                Combo_stp_z.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' Two hoop anchorage fields follow the pitch: stp_tei_boz, then stp_tei_slb.
                stp_tei_boz.Focus()

            Case System.Windows.Forms.Keys.Left
                If stp_p.SelectionStart = 0 Then
                    Combo_stp_z.Focus()
                End If


            Case Else

        End Select
    End Sub

    Private Sub stp_p_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p.Leave
    End Sub

    Private Sub stp_tei_boz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_tei_boz.Enter
        stp_tei_boz.SelectAll()
    End Sub

    Private Sub stp_tei_boz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_tei_boz.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                stp_p.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                stp_tei_slb.Focus()

            Case System.Windows.Forms.Keys.Left
                If stp_tei_boz.SelectionStart = 0 Then
                    stp_p.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub stp_tei_boz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_tei_boz.Leave
    End Sub

    Private Sub stp_tei_slb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_tei_slb.Enter
        stp_tei_slb.SelectAll()
    End Sub

    Private Sub stp_tei_slb_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_tei_slb.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                stp_tei_boz.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                ' Down and Enter from the last hoop field move to har_k.
                har_k.Focus()

            Case System.Windows.Forms.Keys.Left
                If stp_tei_slb.SelectionStart = 0 Then
                    stp_tei_boz.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub stp_tei_slb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_tei_slb.Leave
    End Sub
#End Region
#Region " 腹筋 "

    ''' <summary>
    ''' Same "D" rule as the other bar size fields: at most one character becomes "D", and only the
    ''' text after it is selected.
    ''' </summary>
    Private Sub har_K_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_k.Enter

        'DとD以外のアルファベットを入れさせない
        If Len(Trim(har_k.Text)) <= 1 Then har_k.Text = "D"
        har_k.SelectionStart = 1
        har_k.SelectionLength = Len(har_k.Text)
        har_k.Focus()


    End Sub

    Private Sub har_K_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Up
                ' Up and Left from har_k go to Combo_stp_typ, the first hoop field.
                Combo_stp_typ.Focus()

            Case System.Windows.Forms.Keys.Down,
                System.Windows.Forms.Keys.Enter
                Combo_har_z.Focus()

            Case System.Windows.Forms.Keys.Left
                If har_k.SelectionStart = 0 Then
                    Combo_stp_typ.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub har_K_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_k.Leave
    End Sub

    Private Sub Combo_har_z_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_har_z.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode

            Case System.Windows.Forms.Keys.End
                Me.Close()

            Case System.Windows.Forms.Keys.Home
                bfu.Focus()

            Case System.Windows.Forms.Keys.Enter
                ' Enter moves from the material combo box to har_p.
                har_p.Focus()

            Case System.Windows.Forms.Keys.Left
                If Combo_har_z.SelectionStart = 0 Then
                    har_k.Focus()
                End If
            Case Else

        End Select
    End Sub

    Private Sub har_p_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_p.Enter
        ' Selecting all lets a new pitch replace the old one by typing.
        har_p.SelectAll()
    End Sub

#End Region

End Class
