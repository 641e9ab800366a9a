' Keeps rounding and loss settings in Calc_Condition.dat under Data_Dir and edits them on this
' form. On load it locks the menu, fills the loss grid with seven default material rows, fills the
' four combo boxes, then reads the file one line at a time. A "内訳書" line sets the check boxes and
' combo texts by fixed field position, and each "ロス" line overwrites the next grid row in turn. On
' close it rewrites the whole file in the same field layout and unlocks the menu, so the read
' order and the write order must stay matched.
Option Strict Off
Option Explicit On

Public Class Form_Calc_Add_Conditions
    Dim Taitol As String = "数値まるめ・ロス"
    Dim Data_path As String
    ''' <summary>
    ''' Count of labelled material rows; Set_DataGrid_Format sets RowCount to this plus one, so 7
    ''' gives 8 rows.
    ''' </summary>
    Dim Grid11_Row_n As Int16 = 7
    ''' <summary>
    ''' Highest column index, so the loops from 0 to 2 handle three columns for each loss line.
    ''' </summary>
    Dim Grid11_Col_n As Int16 = 2, DataGrid11_Select_n As Integer
    Dim DataGrid11_Select_y(,) As String
    Dim DataGrid11_Cell_X As Integer, DataGrid11_Cell_Y As Integer

    Private Sub Form_Calc_Add_Conditions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim k_max As Int16, Wk_b As String
        Dim ii As Integer
        Dim Low_dat() As Object, Syu_n As Integer

        Me.Visible = True                      '表示
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        ' Paired with Menu_Rock_Off in FormClosed, so the menu stays locked for as long as this
        ' form is open.
        Call Menu_Rock_On()     '入力禁止

        ' Defaults must be in place before the file is read, so that saved values overwrite them
        ' and are not overwritten by them.
        Call Set_DataGrid_Format()

        Data_path = Data_Dir & "\Calc_Condition.dat"
        k_max = 20
        ' Room for fields 0 to 20 of one parsed line.
        ReDim Low_dat(k_max)
        Syu_n = 0

        Combo_bar_ton.Items.Add("")
        Combo_bar_ton.Items.Add("加工費･ｽｸﾗｯﾌﾟ")
        Combo_bar_ton.Items.Add("加工費")
        Combo_bar_ton.Items.Add("ｽｸﾗｯﾌﾟ")

        Combo_bar_kg.Items.Add("")
        Combo_bar_kg.Items.Add("加工費･ｽｸﾗｯﾌﾟ")
        Combo_bar_kg.Items.Add("加工費")
        Combo_bar_kg.Items.Add("ｽｸﾗｯﾌﾟ")

        Combo_ste_ton.Items.Add("")
        Combo_ste_ton.Items.Add("加工費･ｽｸﾗｯﾌﾟ･めっき")
        Combo_ste_ton.Items.Add("加工費")
        Combo_ste_ton.Items.Add("めっき")
        Combo_ste_ton.Items.Add("ｽｸﾗｯﾌﾟ")

        Combo_ste_kg.Items.Add("")
        Combo_ste_kg.Items.Add("加工費･ｽｸﾗｯﾌﾟ･めっき")
        Combo_ste_kg.Items.Add("加工費")
        Combo_ste_kg.Items.Add("めっき")
        Combo_ste_kg.Items.Add("ｽｸﾗｯﾌﾟ")
        '-------------------------------------------------------------------------------------
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)   '存在すれば開く
                ' The Finally block closes channel 1 even if a line fails to convert part way
                ' through the read.
                Try
                Do Until EOF(1)   'ファイルの終わりを調べる 
                    Wk_b = LineInput(1)                   '1行読み込み
                    ' Clears all fields again so a short line cannot keep values left over from
                    ' the line before.
                    ReDim Low_dat(k_max)
                    Call Line_Analysis_IO(Wk_b, Low_dat, k_max)

                    Select Case CStr(Low_dat(0))
                        Case "内訳書"
                            ' Option Strict Off lets the "True"/"False" text written by Put_data
                            ' convert to Boolean here.
                            CheckBox1.Checked = Low_dat(1)
                            CheckBox2.Checked = Low_dat(2)          '「１未満の場合、少数第３位を四捨五入」とする。【岡山地方に多い】
                            CheckBox3.Checked = Low_dat(3)          '「鉄筋材料の重量は、トン単位の場合、少数以下第３位を四捨五入」とする。
                            Combo_bar_ton.Text = Low_dat(4)
                            CheckBox4.Checked = Low_dat(5)          '但し、「鉄筋材料の重量は、ｋｇ単位の場合、少数以下を四捨五入して整数」とする。
                            Combo_bar_kg.Text = Low_dat(6)
                            CheckBox5.Checked = Low_dat(7)          '但し、「鉄骨材料の重量は、トン単位の場合、少数以下第３位を四捨五入」とする。
                            Combo_ste_ton.Text = Low_dat(8)
                            CheckBox6.Checked = Low_dat(9)          '但し、「鉄骨材料の重量は、ｋｇ単位の場合、少数以下を四捨五入して整数」とする。
                            Combo_ste_kg.Text = Low_dat(10)
                            CheckBox7.Checked = Low_dat(11)         '木材材料の数量は、少数以下第３位を四捨五入」とする。
                        Case "ロス"
                            ' Adds a row when the next target is the last one. With RowCount 8,
                            ' the eighth loss line (Syu_n = 7) grows the grid to 9 rows.
                            If Syu_n >= DataGridView11.RowCount - 1 Then
                                DataGridView11.RowCount = DataGridView11.RowCount + 1
                            End If
                            For ii = 0 To Grid11_Col_n
                                ' Field 0 is the tag, so fields 1 to 3 map to columns 0 to 2.
                                DataGridView11.Item(ii, Syu_n).Value = Low_dat(ii + 1)
                            Next ii
                            Syu_n = Syu_n + 1
                        ' Lines with any other tag are ignored.
                        Case Else
                    End Select
                Loop
                Finally
                FileClose(1)                      'ファイルクローズ
                End Try
            End If
        End If

    End Sub
    Private Sub Form_Calc_Add_Conditions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves on every close, whether or not anything was changed.
        Call Put_data()

        Call Menu_Rock_Off()
    End Sub

    Private Sub Set_DataGrid_Format()
        Dim i_ As Int32
        DataGridView11.RowCount = Grid11_Row_n + 1
        For i_ = 0 To Grid11_Col_n
            DataGridView11.Columns(i_).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView11.Columns(i_).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i_
        DataGridView11.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView11.Rows(0).HeaderCell.Value = "鉄筋材料"
        DataGridView11.Rows(1).HeaderCell.Value = "鉄筋材料(杭)"
        DataGridView11.Rows(2).HeaderCell.Value = "鋼材材料"
        DataGridView11.Rows(3).HeaderCell.Value = "鋼板材料(広幅平鋼)"
        DataGridView11.Rows(4).HeaderCell.Value = "ﾎﾞﾙﾄ材料"
        DataGridView11.Rows(5).HeaderCell.Value = "ﾃﾞｯｷﾌﾟﾚｰﾄ"
        DataGridView11.Rows(6).HeaderCell.Value = "木材材料"

        ' Default rows put a short name in column 0 and a number in column 1, and leave column 2
        ' empty.
        DataGridView11.Item(0, 0).Value = "鉄筋"
        DataGridView11.Item(1, 0).Value = "4"
        DataGridView11.Item(0, 1).Value = "杭鉄筋"
        DataGridView11.Item(1, 1).Value = "3"
        DataGridView11.Item(0, 2).Value = "鋼材"
        DataGridView11.Item(1, 2).Value = "5"
        DataGridView11.Item(0, 3).Value = "鋼板"
        DataGridView11.Item(1, 3).Value = "3"
        DataGridView11.Item(0, 4).Value = "ﾎﾞﾙﾄ"
        DataGridView11.Item(1, 4).Value = "4"
        DataGridView11.Item(0, 5).Value = "ﾃﾞｯｷ"
        DataGridView11.Item(1, 5).Value = "5"
        DataGridView11.Item(0, 6).Value = "木材"
        DataGridView11.Item(1, 6).Value = "5"

        Combo_bar_ton.Text = ""
        Combo_bar_kg.Text = ""
        Combo_ste_ton.Text = ""
        Combo_ste_kg.Text = ""
    End Sub

    Private Sub Put_data()
        Dim k_, ii As Int16, Printline_Wk As String

        '-------------------------------------------------------------------------------------
        Printline_Wk = ""

        ' Output mode replaces the file, so only what is written below remains.
        FileOpen(11, Data_path, OpenMode.Output)                          'ファイルオープン
        ' Field positions 1 to 11 must match the Low_dat indices read in the load handler.
        Printline_Wk = "内訳書" & Ele_k & CheckBox1.Checked & Ele_k & CheckBox2.Checked & Ele_k & CheckBox3.Checked
        Printline_Wk = Printline_Wk & Ele_k & Combo_bar_ton.Text & Ele_k & CheckBox4.Checked & Ele_k & Combo_bar_kg.Text
        Printline_Wk = Printline_Wk & Ele_k & CheckBox5.Checked & Ele_k & Combo_ste_ton.Text & Ele_k & CheckBox6.Checked
        Printline_Wk = Printline_Wk & Ele_k & Combo_ste_kg.Text & Ele_k & CheckBox7.Checked
        PrintLine(11, Printline_Wk)                        '書込み

        For k_ = 0 To DataGridView11.RowCount - 1              'データー保存
            ' Rows with a blank name are not saved. Because loading fills rows from 0 in file
            ' order, any later rows move up on the next load, and the last row keeps its default.
            If Len(Trim(DataGridView11.Item(0, k_).Value)) > 0 Then
                Printline_Wk = "ロス"
                For ii = 0 To Grid11_Col_n
                    ' Ele_k goes between the tag and each of the three columns, in the same layout
                    ' the load handler reads back.
                    Printline_Wk = Printline_Wk & Ele_k & DataGridView11.Item(ii, k_).Value
                Next ii
                PrintLine(11, Printline_Wk)                        '書込み
            End If
        Next k_

        FileClose(11)                                         'ファイルクローズ
    End Sub

End Class
