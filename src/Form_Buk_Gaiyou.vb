''' <summary>
''' Edits a building summary kept in Buk_Gaiyou.dat under Data_Dir, shown in three grids: a fixed
''' six-row summary, a fixed five-row scale table and a work history that grows one row per record.
''' On load the grids are laid out first, Get_Buk_Gaiyou is called, and then each file line is split
''' by Line_Analysis_IO and sent by its first field to one grid, with a separate row counter for
''' each grid. Blank cells are then filled from shared values. On close the file is rewritten from
''' the grids with Ele_k between fields, and chosen cells are copied back into shared variables.
''' Close depends on the Data_path set at load, and Menu_Rock_On at load is paired with
''' Menu_Rock_Off at close.
''' </summary>
Public Class Form_Buk_Gaiyou
    Dim Taitol As String = "建物概要"
    '************************
    ' 建物概要ファイル準備
    '************************
    Dim Data_path As String '保存場所
    '************************
    ' グリッド変数
    '************************
    Dim Grid101_Col_n As Int16 = 1
    ''' <summary>
    ''' Rows written on save; loops run 0 To Grid101_Row_n - 1, so rows 0 to 5 are saved. Column
    ''' loops use 0 To Col_n, so a Col_n of 1 means two columns.
    ''' </summary>
    Dim Grid101_Row_n As Int16 = 6
    Dim DataGrid101_Select_n As Int32
    Dim DataGrid101_Select_y(,) As String
    Dim DataGrid101_Cell_X As Int32
    Dim DataGrid101_Cell_Y As Int32

    ''' <summary>
    ''' Three columns (0 to 2): value, unit and note, matching the defaults set at the end of load.
    ''' </summary>
    Dim Grid102_Col_n As Int16 = 2
    Dim Grid102_Row_n As Int16 = 5
    Dim DataGrid102_Select_n As Int32
    Dim DataGrid102_Select_y(,) As String
    Dim DataGrid102_Cell_X As Int32
    Dim DataGrid102_Cell_Y As Int32
    ''' <summary>
    ''' No row count is kept for this grid, because its rows are added as records are read.
    ''' </summary>
    Dim Grid103_Col_n As Int16 = 2
    Dim DataGrid103_Select_n As Int32
    Dim DataGrid103_Select_y(,) As String
    Dim DataGrid103_Cell_X As Int32
    Dim DataGrid103_Cell_Y As Int32

    Private Sub Form_Buk_Gaiyou_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim file_line As String = ""
        Dim Data_length As Int16 = 10
        ' Eleven slots (0 to 10): slot 0 holds the record tag and the grid fields start at slot 1.
        Dim Data_aline(Data_length) As Object
        Dim J_n As Int32
        Dim I_n As Int32
        '----------------------------------------
        Me.Visible = True
        '----------------------------------------
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        Menu_Rock_On()
        '
        Data_path = Data_Dir & "\Buk_Gaiyou.dat"
        Call Set_DataGrid_Format()

        Call Get_Buk_Gaiyou()

        ' The file is read only when Dir finds it and it is not empty; otherwise the grids stay
        ' blank and the defaults below fill them.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then

                J_n = 0
                Dim J_n_2 As Int32 = 0
                Dim J_n_3 As Int32 = 0
                FileOpen(1, Data_path, OpenMode.Input)
                Do While Not EOF(1)
                    file_line = LineInput(1)
                    ' Resets the array so a short line does not keep fields left over from the
                    ' line before it.
                    ReDim Data_aline(Data_length)
                    Call Line_Analysis_IO(file_line, Data_aline, Data_length)
                    ' Lines whose tag matches none of the three cases are skipped.
                    Select Case CStr(Data_aline(0))
                        Case "建物概要"
                            For I_n = 0 To Grid101_Col_n
                                ' Field I_n + 1 goes into column I_n. For example, a 建物概要 line
                                ' with fields A and B fills columns 0 and 1 of row J_n, and J_n
                                ' then moves on one row.
                                DataGridView101.Item(I_n, J_n).Value = Data_aline(I_n + 1)
                            Next
                            J_n += 1
                        Case "建物規模"
                            For I_n = 0 To Grid102_Col_n
                                DataGridView102.Item(I_n, J_n_2).Value = Data_aline(I_n + 1)
                            Next
                            J_n_2 += 1
                        Case "作業履歴"
                            ' A history record is kept only if at least one of its three fields
                            ' has text. Blank records add no row, so J_n_3 stays equal to the
                            ' number of rows added.
                            If Len(Data_aline(1)) > 0 _
                            Or Len(Data_aline(2)) > 0 _
                            Or Len(Data_aline(3)) > 0 Then
                                ' The row must exist before its cells are written, because this
                                ' grid's row count is not set ahead of time.
                                Me.DataGridView103.Rows.Add()
                                For I_n = 0 To Grid103_Col_n
                                    DataGridView103.Item(I_n, J_n_3).Value = Data_aline(I_n + 1)
                                Next
                                J_n_3 += 1
                            End If
                    End Select
                Loop
                FileClose(1)
            End If
        End If

        ' Each default is written only when the trimmed cell is blank, so values loaded from the
        ' file take priority over the shared values.
        If Len(Trim(CStr(Me.DataGridView101.Item(0, 0).Value))) <= 0 Then Me.DataGridView101.Item(0, 0).Value = Data_Nam '建物名称
        If Len(Trim(CStr(Me.DataGridView101.Item(0, 4).Value))) <= 0 Then Me.DataGridView101.Item(0, 4).Value = Data_Presentation '提出先
        If Len(Trim(CStr(Me.DataGridView101.Item(0, 5).Value))) <= 0 Then Me.DataGridView101.Item(0, 5).Value = Data_Customer
        ' Column 1 of the two area rows holds the unit, and column 2 below holds a note.
        If Len(Trim(CStr(Me.DataGridView102.Item(1, 0).Value))) <= 0 Then Me.DataGridView102.Item(1, 0).Value = "㎡"
        If Len(Trim(CStr(Me.DataGridView102.Item(1, 1).Value))) <= 0 Then Me.DataGridView102.Item(1, 1).Value = "㎡"
        If Len(Trim(CStr(Me.DataGridView102.Item(2, 0).Value))) <= 0 Then Me.DataGridView102.Item(2, 0).Value = "ﾁｪｯｸ用の歩掛計算に用いられます"
        If Len(Trim(CStr(Me.DataGridView102.Item(2, 1).Value))) <= 0 Then Me.DataGridView102.Item(2, 1).Value = "ﾁｪｯｸ用の歩掛計算に用いられます"
    End Sub
    ''' <summary>
    ''' Rewrites the whole file in Output mode on every close, so the file always mirrors the grids
    ''' as they are when the form closes.
    ''' </summary>
    Private Sub Form_Buk_Gaiyou_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim file_line As String = ""
        Dim J_n As Int16
        Dim I_n As Int16
        '*********************************
        '保存
        '*********************************
        FileOpen(11, Data_path, OpenMode.Output)
        '*********************************
        '仕分け用文字列は
        '基本は「変数名称」
        '配列の場合は「行列」
        '※データグリッドは行が頭になるので要注意
        '*********************************
        For J_n = 0 To Grid101_Row_n - 1
            ' Each line starts with the same tag that load checks for, followed by one
            ' Ele_k-separated field per column.
            file_line = "建物概要"
            For I_n = 0 To Grid101_Col_n
                ' An empty cell still adds a separator, so every line has the same field positions
                ' that load reads back.
                file_line = file_line & Ele_k & DataGridView101.Item(I_n, J_n).Value
            Next
            PrintLine(11, file_line)
        Next
        '*********************************
        '建物規模
        '*********************************
        For J_n = 0 To Grid102_Row_n - 1
            file_line = "建物規模"
            For I_n = 0 To Grid102_Col_n
                file_line = file_line & Ele_k & DataGridView102.Item(I_n, J_n).Value
            Next
            PrintLine(11, file_line)
        Next
        ' Every row in the grid is written, blank ones included. Blank rows are dropped again on
        ' the next load by the three-field check.
        For J_n = 0 To DataGridView103.RowCount - 1
            file_line = "作業履歴"
            For I_n = 0 To Grid103_Col_n
                file_line = file_line & Ele_k & DataGridView103.Item(I_n, J_n).Value
            Next
            PrintLine(11, file_line)

        Next J_n
        FileClose(11)

        ' Copies cells back by fixed row index. The row headers set in Set_DataGrid_Format give
        ' each index its meaning, so moving a row would change which value lands here.
        Data_Nam = CStr(DataGridView101.Item(0, 0).Value) '建物名称
        Data_Presentation = CStr(DataGridView101.Item(0, 4).Value) '提出先
        Data_Customer = CStr(DataGridView101.Item(0, 5).Value)
        Buk_jyusyo = CStr(DataGridView101.Item(0, 1).Value) '建築場所
        Buk_youto = CStr(DataGridView101.Item(0, 2).Value) '建物用途
        Buk_kouzou = CStr(DataGridView101.Item(0, 3).Value) '主体構造
        '
        Buk_kenci = CStr(DataGridView102.Item(0, 0).Value) '建築面積
        Buk_nobe = CStr(DataGridView102.Item(0, 1).Value) '延床面積
        ' Rows 2 to 4 of column 0 hold span X, span Y and floor count.
        Buk_xspn = CStr(DataGridView102.Item(0, 2).Value) 'ｽﾊﾟﾝx
        Buk_yspn = CStr(DataGridView102.Item(0, 3).Value) 'ｽﾊﾟﾝy
        Buk_zspn = CStr(DataGridView102.Item(0, 4).Value) '階数

        '*********************************
        Call Menu_Rock_Off()
    End Sub
    ''' <summary>
    ''' Must run before the file is read, because load writes the first two grids by row index and
    ''' needs those rows to exist already.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim I_n As Int16
        '********************************************************
        '建物概要
        '********************************************************
        DataGridView101.RowCount = Grid101_Row_n + 1
        ' Sorting is turned off because row position carries each field's meaning and sets the
        ' save order.
        For I_n = 0 To Grid101_Col_n
            DataGridView101.Columns(I_n).SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(I_n).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Next

        DataGridView101.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight

        ' These row indexes (0 to 5) are the ones used by the defaults at load and the copy-back
        ' at close.
        DataGridView101.Rows(0).HeaderCell.Value = "建物名称"
        DataGridView101.Rows(1).HeaderCell.Value = "建築場所"
        DataGridView101.Rows(2).HeaderCell.Value = "建物用途"
        DataGridView101.Rows(3).HeaderCell.Value = "主体構造"
        DataGridView101.Rows(4).HeaderCell.Value = "提出先"
        DataGridView101.Rows(5).HeaderCell.Value = "顧客名"

        DataGridView101.Columns(0).Width = 300
        DataGridView101.Columns(1).Width = 250
        '********************************************************
        '建物規模
        '********************************************************

        DataGridView102.RowCount = Grid102_Row_n + 1
        ' The scale grid is set up the same way, with three columns.
        For I_n = 0 To Grid102_Col_n
            DataGridView102.Columns(I_n).SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
            DataGridView102.Columns(I_n).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Next
        ' Column 0 holds the numbers and is right-aligned; column 1 holds the unit and is centred.
        DataGridView102.Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridView102.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        DataGridView102.Rows(0).HeaderCell.Value = "建築面積"
        DataGridView102.Rows(1).HeaderCell.Value = "延床面積"
        DataGridView102.Rows(2).HeaderCell.Value = "ｽﾊﾟﾝ数Ｘ"
        DataGridView102.Rows(3).HeaderCell.Value = "ｽﾊﾟﾝ数Ｙ"
        DataGridView102.Rows(4).HeaderCell.Value = "階　　数"

        DataGridView102.Columns(0).Width = 100
        DataGridView102.Columns(1).Width = 50
        DataGridView102.Columns(2).Width = 250
        '********************************************************
        '作業履歴
        '********************************************************
        For I_n = 0 To Grid103_Col_n
            ' The history grid gets no row count here; its rows come only from Rows.Add during
            ' load.
            DataGridView103.Columns(I_n).SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
            DataGridView103.Columns(I_n).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Next

        DataGridView103.Columns(0).Width = 100
        DataGridView103.Columns(1).Width = 300
        DataGridView103.Columns(2).Width = 250
    End Sub
    ''' <summary>
    ''' Turns IME input on for every cell in the summary grid.
    ''' </summary>
    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        DataGridView101.ImeMode = ImeMode.On
    End Sub
    Private Sub DataGridView102_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView102.CellEnter
        ' Column 0 is the numeric value column, so IME is turned off there; the unit and note
        ' columns turn it on.
        Select Case DataGridView102.CurrentCellAddress.X
            Case 0
                DataGridView102.ImeMode = ImeMode.Off
            Case Else
                DataGridView102.ImeMode = ImeMode.On
        End Select
    End Sub
    Private Sub DataGridView103_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView103.CellEnter
        ' Same rule as the scale grid: IME is off in column 0 and on in the other columns.
        Select Case DataGridView103.CurrentCellAddress.X
            Case 0
                DataGridView103.ImeMode = ImeMode.Off
            Case Else
                DataGridView103.ImeMode = ImeMode.On
        End Select
    End Sub

End Class
