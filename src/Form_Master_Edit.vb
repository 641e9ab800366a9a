' Lets the user edit one master data file as a grid. On load it reads a selector string from
' master_Edit.tmp in the data directory, maps it to a file in the master directory, and loads each
' line, split on "|", as a row. On close it writes the rows back in the same layout, overwriting
' that file. Menu_Rock_On and Menu_Rock_Off bracket the form's lifetime, and the move buttons
' depend on the row index recorded whenever a cell is entered.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing

Imports System.Text
Imports Es_Pro_2017.Module_Sharing_Element_Add
Public Class Form_Master_Edit
    ''' <summary>
    ''' Highest column index used for reading, writing and swapping rows; at 0 the grid has a single
    ''' column.
    ''' </summary>
    Dim Grid_Count As Int16 = 0
    ''' <summary>
    ''' Row of the last entered cell, set by CellEnter and shifted by the move buttons so repeated
    ''' clicks keep following the moved row.
    ''' </summary>
    Dim DataGrid1_Cell_Y As Int32
    Dim Data_path As String = ""
    Private Sub Form_Mastert_Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Menu_Rock_On()
        Dim In_Dat As String = ""
        Dim Tmp_path As String = Data_Dir & "\master_Edit.tmp"
        'ファイルの存在チェック
        If Len(Dir(Tmp_path)) > 0 Then
            If FileLen(Tmp_path) > 0 Then
                FileOpen(11, Tmp_path, OpenMode.Input)
                In_Dat = LineInput(11)
                FileClose(11)
            End If
        End If

        ' An unmatched selector leaves Data_path empty, so the load exits at the check below and
        ' closing writes nothing.
        Select Case In_Dat
            Case "単位"
                Data_path = Master_Dir & "\Shar_tan.dat"
            Case "一貫ﾒｯｾｰｼﾞ_重要"
                Data_path = Master_Dir & "\Ika_Mes_Jyu.dat"
            Case "一貫ﾒｯｾｰｼﾞ_警告"
                Data_path = Master_Dir & "\Ika_Mes_Kei.dat"
            Case "一貫ﾒｯｾｰｼﾞ_注意"
                Data_path = Master_Dir & "\Ika_Mes_Cyu.dat"
            Case "荷重分布_符号"
                Data_path = Master_Dir & "\Kaj_Bun_fug.dat"
            Case "荷重分布_荷重名称"
                Data_path = Master_Dir & "\Kaj_Bun_nam.dat"
            Case "荷重分布_記号"
                Data_path = Master_Dir & "\Kaj_Bun_kig.dat"
            Case "荷重分布_備考"
                Data_path = Master_Dir & "\Kaj_Bun_bik.dat"
        End Select

        Label1.Text = In_Dat
        ' Columns must exist before rows are added; Grid_Count 0 gives one column.
        DataGridView1.ColumnCount = Grid_Count + 1
        Dim Data As String
        If Len(Trim(Data_path)) = 0 Then Exit Sub
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(Data_path, Encoding.Default)
        DataGridView1.Rows.Clear()
        DataGridView1.Columns(0).Width = 300
        Dim y As Integer = 0
        Do While sr.EndOfStream = False
            Data = sr.ReadLine
            ' Fields are separated by "|", matching the format written on close.
            DataGridView1.Rows.Add(Data.Split("|"))
            y = y + 1
        Loop

        sr.Close()

    End Sub

    Private Sub Form_Master_Edit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        If Len(Trim(Data_path)) > 0 Then
            ' False overwrites the file rather than appending.
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(Data_path, False, Encoding.Default)
            Dim Data As String
            ' Stopping at RowCount - 2 skips the last row, the uncommitted new row that the delete
            ' button also guards against.
            For Line_1 As Integer = 0 To DataGridView1.RowCount - 2
                Data = ""
                For K As Integer = 0 To Grid_Count
                    ' Every field is followed by "|", so a one-column row holding kg is written as
                    ' "kg|"; an empty cell concatenates as "".
                    Data += DataGridView1(K, Line_1).Value & "|"
                Next
                sw.WriteLine(Data)
            Next
            sw.Close()
        End If
        Menu_Rock_Off()


    End Sub

    Private Sub Button_Gyou_Add_Click(sender As Object, e As EventArgs) Handles Button_Gyou_Add.Click
        ' Inserts a blank row above the current row, pushing that row down.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)     '行追加
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
    End Sub

    Private Sub Button_Gyou_Del_Click(sender As Object, e As EventArgs) Handles Button_Gyou_Del.Click
        'ラベル
        Dim labl As String = "ﾏｽﾀｰ編集"
        Dim mes As String = ""
        Dim Ans As MsgBoxResult

        Dim Gx As Integer = DataGridView1.CurrentCell.RowIndex
        ' The uncommitted new row cannot be removed.
        If DataGridView1.Rows(Gx).IsNewRow Then Exit Sub
        mes = "< " & DataGridView1(0, Gx).Value & " >を削除します。よろしいですか？"
        Ans = MessageBox.Show(mes, labl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Only Yes deletes; No and Cancel leave the grid unchanged.
        If Ans = MsgBoxResult.Yes Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(Gx))
        ElseIf Ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub Button_mov_up_Click(sender As Object, e As EventArgs) Handles Button_mov_up.Click
        ' The top row has nothing above it to swap with.
        If DataGrid1_Cell_Y < 1 Then Exit Sub
        ' Swaps the two rows value by value: the upper row is held, overwritten with the current
        ' row, then the held values go into the current row.
        Dim Hold(0 To Grid_Count) As String

        For K As Int16 = 0 To Grid_Count
            Hold(K) = DataGridView1(K, DataGrid1_Cell_Y - 1).Value
        Next

        For K As Int16 = 0 To Grid_Count
            DataGridView1(K, DataGrid1_Cell_Y - 1).Value = DataGridView1(K, DataGrid1_Cell_Y).Value
        Next

        For K As Int16 = 0 To Grid_Count
            DataGridView1(K, DataGrid1_Cell_Y).Value = Hold(K)
        Next
        DataGrid1_Cell_Y -= 1
        If DataGrid1_Cell_Y < 0 Then DataGrid1_Cell_Y = 0


    End Sub

    Private Sub Button_mov_dn_Click(sender As Object, e As EventArgs) Handles Button_mov_dn.Click
        ' Moving down is blocked when there is no next row or the next row is the uncommitted new
        ' row.
        If DataGrid1_Cell_Y < 0 OrElse DataGrid1_Cell_Y + 1 >= DataGridView1.RowCount OrElse DataGridView1.Rows(DataGrid1_Cell_Y + 1).IsNewRow Then Exit Sub
        Dim Hold(0 To Grid_Count) As String

        For K As Int16 = 0 To Grid_Count
            Hold(K) = DataGridView1(K, DataGrid1_Cell_Y + 1).Value
        Next

        For K As Int16 = 0 To Grid_Count
            DataGridView1(K, DataGrid1_Cell_Y + 1).Value = DataGridView1(K, DataGrid1_Cell_Y).Value
        Next

        For K As Int16 = 0 To Grid_Count
            DataGridView1(K, DataGrid1_Cell_Y).Value = Hold(K)
        Next

        DataGrid1_Cell_Y += 1

    End Sub
    '
    'メッセージボックス
    '
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        ' Shows the message with only an OK button and the given title.
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub
End Class
