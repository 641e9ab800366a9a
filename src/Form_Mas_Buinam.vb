''' <summary>
''' Edits a master file of named parts grouped into nine categories, where RadioButton1 to
''' RadioButton9 pick the category and five tabbed grids with their name boxes show up to five parts
''' of it. On load, Data_Development splits the data file under Data_Dir into one temporary file per
''' category. Checking a button loads that category's file into the grids through Get_Master_Data;
''' unchecking it writes the grids back through Put_Master_Data, which then calls Connection_Data to
''' rejoin all nine temporary files into the data file. Form fields hold the data path, a row buffer
''' shared by the copy, delete and paste menu items, and the cell last entered in each grid. The two
''' master buttons copy the data file to or from Master_Dir, and closing the form saves the checked
''' category, deletes the temporary files and releases the menu lock taken at load.
''' </summary>
Public Class Form_Mas_Buinam
    ''' <summary>
    ''' Used as the first part of the form title and as the caption of every message box this form
    ''' shows.
    ''' </summary>
    Dim Taitol As String = "部位名称"
    ''' <summary>
    ''' Set once in the Load handler to Data_Dir\mas_Bui_nam.dat and then read by Data_Development,
    ''' Connection_Data and both master buttons, so it must be assigned before any of those run.
    ''' </summary>
    Dim Data_path As String  '対象データファイルパス
    ''' <summary>
    ''' Highest column index touched by every grid loop in this form. With the value 1, each grid
    ''' row carries columns 0 and 1, which are stored as the fourth and fifth fields of a file line.
    ''' Every grid must have at least Grid100_Col_n + 1 columns, or the loops index past the last
    ''' column.
    ''' </summary>
    Dim Grid100_Col_n As Int16 = 1     '列中最終列番号
    ''' <summary>
    ''' Number of rows held in DataGrid100_Select_y. It is set by both the copy and the delete
    ''' handlers and checked by paste, which refuses to run while it is zero, as it is before any
    ''' copy or delete.
    ''' </summary>
    Dim DataGrid100_Select_n As Integer   'コピー行数
    ''' <summary>
    ''' Row buffer indexed as (column, row). Copy and delete refill it, and paste reads rows 0 to
    ''' DataGrid100_Select_n - 1. It is never emptied after a paste, so the same rows can be pasted
    ''' again.
    ''' </summary>
    Dim DataGrid100_Select_y(,) As String  'コピーデータ
    ''' <summary>
    ''' Each X/Y pair records the cell last entered in its grid. The CellEnter handlers write them
    ''' and Clr_Text resets them to 0; only the Y values are read, by the matching CellEndEdit "*"
    ''' check.
    ''' </summary>
    Dim DataGrid101_Cell_X As Integer     '対象セル 
    Dim DataGrid101_Cell_Y As Integer     '対象セル
    Dim DataGrid102_Cell_X As Integer     '対象セル 
    Dim DataGrid102_Cell_Y As Integer     '対象セル
    Dim DataGrid103_Cell_X As Integer     '対象セル 
    Dim DataGrid103_Cell_Y As Integer     '対象セル
    Dim DataGrid104_Cell_X As Integer     '対象セル 
    Dim DataGrid104_Cell_Y As Integer     '対象セル
    Dim DataGrid105_Cell_X As Integer     '対象セル 
    Dim DataGrid105_Cell_Y As Integer     '対象セル



    '******************************************************************************
    '                       ﾛｰﾄﾞ時処理
    '******************************************************************************
    Private Sub Form_Mas_Buinam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = True                                                        '表示設定
        ' The title reads Taitol, then ／ and the data directory, then the data name inside ≪ ≫.
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" & Data_Nam & "≫"          'タイトル
        Me.ImeMode = Windows.Forms.ImeMode.Off                                   '日本語入力オフ
        ' The lock taken here is released by Menu_Rock_Off in Form_Mas_Buinam_FormClosed, which
        ' calls it on both of its exit paths.
        Call Menu_Rock_On()                                                      'ロック処理開始
        ' Data_Development reads this path on the next lines, so it has to be set first.
        Data_path = Data_Dir & "\mas_Bui_nam.dat"                                '対象データファイルパス
        ' The columns are set up before any rows exist. The grids get rows only when a radio
        ' button becomes checked and Get_Master_Data runs.
        Call Set_DataGrid_Format()                                               'フォーマット設定
        ' Only splits the data file into per-category temporary files. No grid is filled here.
        Call Data_Development()
        ' Switching to owner drawing is what makes TabControl1_DrawItem run for every tab from now
        ' on.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub

    ''' <summary>
    ''' Paints each tab header itself so the whole caption is visible. The selected tab is dark blue
    ''' on yellow and the others are gray on white smoke, with the text centered in the tab's
    ''' bounds.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        'Tab文字列をすべて表示する 
        Dim tabCtrl As TabControl = DirectCast(sender, TabControl)
        'タブのテキスト
        Dim tabName As String = tabCtrl.TabPages(e.Index).Text
        ' The State test below is a bit test, because e.State can carry several flags at once and
        ' an equality check against Selected alone would miss a selected tab that also has focus.
        Dim fore As Brush, back As Brush
        'タブが選択されているか調べる
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            '選択されているとき
            '前景色と背景色
            fore = Brushes.DarkBlue
            back = Brushes.Yellow
        Else
            '選択されていないとき
            '前景色と背景色
            fore = Brushes.Gray
            back = Brushes.WhiteSmoke
        End If

        '文字列の中央に表示する
        Dim sf As New StringFormat()
        ' With both alignments set to Center, the caption sits in the middle of e.Bounds. The
        ' background is filled before the text is drawn; the reverse order would paint over the
        ' text.
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        '背景を塗りつぶす
        e.Graphics.FillRectangle(back, e.Bounds)
        '文字列を描く
        e.Graphics.DrawString(tabName, e.Font,
            fore, e.Bounds, sf)
    End Sub

    ''' <summary>
    ''' Applies the same setup to all five grids. Columns 0 to Grid100_Col_n become unsortable and
    ''' get centered headers. Because a header click cannot reorder rows, the grid order stays the
    ''' order in which rows are loaded, and Put_Master_Data writes rows in that same order.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim Colu As Int16

        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView101.Columns(Colu).SortMode = DataGridViewColumnSortMode.NotSortable         'ソート禁止
            DataGridView101.Columns(Colu).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    '列抬頭文字列位置　中央
        Next Colu

        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView102.Columns(Colu).SortMode = DataGridViewColumnSortMode.NotSortable         'ソート禁止
            DataGridView102.Columns(Colu).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    '列抬頭文字列位置　中央
        Next Colu

        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView103.Columns(Colu).SortMode = DataGridViewColumnSortMode.NotSortable         'ソート禁止
            DataGridView103.Columns(Colu).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    '列抬頭文字列位置　中央
        Next Colu

        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView104.Columns(Colu).SortMode = DataGridViewColumnSortMode.NotSortable         'ソート禁止
            DataGridView104.Columns(Colu).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    '列抬頭文字列位置　中央
        Next Colu

        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView105.Columns(Colu).SortMode = DataGridViewColumnSortMode.NotSortable         'ソート禁止
            DataGridView105.Columns(Colu).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    '列抬頭文字列位置　中央
        Next Colu

    End Sub

    '******************************************************************************
    '                       終了時処理
    '******************************************************************************
    Private Sub Form_Mas_Buinam_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saves the category whose button is checked, deletes every temporary category file and
        ' releases the menu lock.
        Dim Wrk_Data As String
        Dim Wrk_Filename As String
        Wrk_Data = ""
        ' The first checked button gives the category code "1" to "9". That code is both the
        ' suffix of the temporary file name and the first field of each line Put_Master_Data
        ' writes.
        If RadioButton1.Checked = True Then
            Wrk_Data = "1"
        ElseIf RadioButton2.Checked = True Then
            Wrk_Data = "2"
        ElseIf RadioButton3.Checked = True Then
            Wrk_Data = "3"
        ElseIf RadioButton4.Checked = True Then
            Wrk_Data = "4"
        ElseIf RadioButton5.Checked = True Then
            Wrk_Data = "5"
        ElseIf RadioButton6.Checked = True Then
            Wrk_Data = "6"
        ElseIf RadioButton7.Checked = True Then
            Wrk_Data = "7"
        ElseIf RadioButton8.Checked = True Then
            Wrk_Data = "8"
        ElseIf RadioButton9.Checked = True Then
            Wrk_Data = "9"
        Else
            ' With no button checked there is nothing to save, so only the lock is released and
            ' any temporary files are left in place.
            Call Menu_Rock_Off()                                   'ロック処理終了
            Exit Sub
        End If
        ' Put_Master_Data rewrites this category's temporary file and then rebuilds Data_path from
        ' all nine, so the data file holds the latest screen edits before the temporary files are
        ' removed.
        Call Put_Master_Data(Wrk_Data)
        ' The wildcard matches every category file and also mas_Bui_Nam_Work.tmp when that one is
        ' left behind.
        Wrk_Filename = Data_Dir & "\mas_Bui_Nam_*.tmp"          '対象工程ワークデータファイル名称
        ' Dir with a wildcard returns the first matching name, or an empty result when nothing
        ' matches, so a nonzero length means at least one file exists. Kill with the same pattern
        ' then deletes all of the matches.
        If Len(Dir(Wrk_Filename, FileAttribute.Normal)) > 0 Then                 '対象ファイル存在?
            Kill(Wrk_Filename)                                   'ファイル削除 
        End If
        Call Menu_Rock_Off()                                   'ロック処理終了
    End Sub

    '******************************************************************************
    '                       データ展開処理（データ⇒ワークファイル）
    '******************************************************************************
    Public Sub Data_Development()
        ' Splits Data_path into one temporary file per category, named mas_Bui_Nam_<first
        ' field>.tmp. Lines are read through file number 1 and written through file number 11.
        ' Nothing happens when the file is missing or empty. The Load handler and
        ' Button_Master_Get_Click call this, and Get_Master_Data later reads the files it writes.
        Dim Wrk_Str As String
        Dim Wrk_Str_Moji1 As String
        Dim Moji1 As String

        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then                '対象ファイル存在?
            If FileLen(Data_path) > 0 Then                                  'ファイルの大きさ

                FileOpen(1, Data_path, OpenMode.Input)                          '対象ファイルオープン
                ' Holds the code of the category whose temporary file is open on number 11. An
                ' empty value means no header has been seen yet.
                Wrk_Str_Moji1 = ""

                Do Until EOF(1)
                    Wrk_Str = LineInput(1)
                    ' A line without the Ele_k separator is skipped entirely, whatever it
                    ' contains.
                    If InStr(1, Wrk_Str, Ele_k, CompareMethod.Binary) <> 0 Then         '文字列中にセパレータ(,)が有るか
                        Moji1 = ""
                        ' Takes the text before the first separator. For a line written as 3,
                        ' 第１部位, name and values, this gives "3", which selects the target file.
                        Moji1 = Mid(Wrk_Str, 1, InStr(1, Wrk_Str, Ele_k, CompareMethod.Binary) - 1)
                        ' Any line that contains this header text anywhere starts a category.
                        ' Output mode truncates the file, so each temporary file ends up with only
                        ' what this run writes into it.
                        If InStr(1, Wrk_Str, "積算名称", CompareMethod.Binary) <> 0 Then
                            ' Number 11 is closed only when the category changes. Nothing is
                            ' closed before the first header, when Wrk_Str_Moji1 is still empty.
                            If Wrk_Str_Moji1.Length > 0 And Wrk_Str_Moji1 <> Moji1 Then
                                FileClose(11)
                            End If
                            ' Remembers the current category so the following non-header lines can
                            ' be matched against it.
                            Wrk_Str_Moji1 = Moji1
                            Dim Wrk_Filename As String
                            Wrk_Filename = Data_Dir & "\mas_Bui_Nam_" & Moji1 & ".tmp"                      '対象工程ワークデータファイル名称
                            FileOpen(11, Wrk_Filename, OpenMode.Output)                                     '対象ワークファイル出力
                            PrintLine(11, Wrk_Str)
                        Else
                            ' A non-header line is copied only when its first field equals the
                            ' category of the last header, and it is dropped otherwise. The data
                            ' file therefore has to list each category's header before its part
                            ' lines, which is the order Put_Master_Data and Connection_Data
                            ' produce.
                            If Moji1 = Wrk_Str_Moji1 Then
                                PrintLine(11, Wrk_Str)
                            End If
                        End If
                    End If

                Loop
                ' Closes the file of the last category. The earlier files were closed as each new
                ' category began.
                FileClose(11)
                FileClose(1)
            End If
        End If
    End Sub


    '******************************************************************************
    '                       画面クリア
    '******************************************************************************
    Private Sub Clr_Text(ByRef Flg)
        ' Empties nam0, the five part-name boxes and the five grids, and resets the recorded cells
        ' to row 0 and column 0. The Flg argument is not read. It runs before a category is loaded
        ' and before the master file is read.
        nam0.Text = ""
        nam1.Text = ""
        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0
        nam2.Text = ""
        DataGridView102.Rows.Clear()
        DataGrid102_Cell_X = 0
        DataGrid102_Cell_Y = 0
        nam3.Text = ""
        DataGridView103.Rows.Clear()
        DataGrid103_Cell_X = 0
        DataGrid103_Cell_Y = 0
        nam4.Text = ""
        DataGridView104.Rows.Clear()
        DataGrid104_Cell_X = 0
        DataGrid104_Cell_Y = 0
        nam5.Text = ""
        DataGridView105.Rows.Clear()
        DataGrid105_Cell_X = 0
        DataGrid105_Cell_Y = 0
    End Sub

    '******************************************************************************
    '                       マスター情報取得
    '******************************************************************************
    '　　引数　In_no : 積算区分

    Private Sub Get_Master_Data(ByRef In_no As String)

        ' Loads one category's temporary file into the form. In_no must be "1" to "9". Each line
        ' is split by Line_Analysis_IO into Para_Data. Field 1 is the tag, field 2 is the part
        ' name (the radio button text on the header line), and the column values start at field 3.
        ' This matches the layout that Put_Master_Data writes.
        Dim In_Nam As String                '積算名
        Dim Wrk_Data As String             '表示データ
        Dim Wrk_Filename As String
        Dim Para_FieldCount As Short      '**** 項目数
        Dim Para_Data() As Object         '***** 項目内容
        Dim Wrk_Start1 As String          '分割対象文字列1

        ' Each grid keeps its own next-row counter, so lines for different parts can arrive in any
        ' mix and still land in consecutive rows of their own grid.
        Dim Wrk_Gyou1 As Integer
        Dim Wrk_Gyou2 As Integer
        Dim Wrk_Gyou3 As Integer
        Dim Wrk_Gyou4 As Integer
        Dim Wrk_Gyou5 As Integer


        Dim Colu As Int16         '列

        '積算区分に基づく、名称取得 
        Select Case In_no
            Case "1"
                In_Nam = RadioButton1.Text
            Case "2"
                In_Nam = RadioButton2.Text
            Case "3"
                In_Nam = RadioButton3.Text
            Case "4"
                In_Nam = RadioButton4.Text
            Case "5"
                In_Nam = RadioButton5.Text
            Case "6"
                In_Nam = RadioButton6.Text
            Case "7"
                In_Nam = RadioButton7.Text
            Case "8"
                In_Nam = RadioButton8.Text
            Case "9"
                In_Nam = RadioButton9.Text
            ' Any code outside "1" to "9" leaves before the screen is cleared, so a bad code
            ' leaves the current grids untouched.
            Case Else
                Exit Sub
        End Select

        ' The screen is cleared before the file check. A category with no temporary file, or an
        ' empty one, therefore shows empty grids and names.
        Call Clr_Text(0)            '全項目クリア

        'ワークファイルから情報分析
        Wrk_Filename = Data_Dir & "\mas_Bui_Nam_" & In_no & ".tmp"
        If Len(Dir(Wrk_Filename, FileAttribute.Normal)) > 0 Then                             '対象ファイル存在?
            If FileLen(Wrk_Filename) > 0 Then                                               '対象ｼｽﾃﾑ大きさ  平成26年2月20日
                ' File number 201 differs from the numbers 1, 11 and 101 used by the other file
                ' methods, so it cannot collide with them.
                FileOpen(201, Wrk_Filename, OpenMode.Input)

                ' Allows indexes 0 to 20 for the fields of one line.
                Para_FieldCount = 20                                                    '＊＊＊項目数
                ReDim Para_Data(Para_FieldCount)                                        '＊＊＊
                Wrk_Data = ""                                                           '＊＊＊
                Wrk_Start1 = ""                                                         '＊＊＊
                Wrk_Gyou1 = 0
                Wrk_Gyou2 = 0
                Wrk_Gyou3 = 0
                Wrk_Gyou4 = 0
                Wrk_Gyou5 = 0

                Do Until EOF(201)
                    Wrk_Data = LineInput(201)
                    ' The array is re-dimensioned before every line so that values from a longer
                    ' previous line cannot carry over into the fields of a shorter one.
                    ReDim Para_Data(Para_FieldCount)                                    '＊＊＊
                    Call Line_Analysis_IO(Wrk_Data, Para_Data, Para_FieldCount)         '指定文字列解析

                    ' The tag in field 1 decides which grid the line feeds. Lines with any other
                    ' tag are read and ignored.
                    Wrk_Start1 = (Para_Data(1))

                    Select Case Wrk_Start1
                        Case "積算名称"
                            ' Only category 8 shows the header's fourth field, in nam0. For the
                            ' other categories Put_Master_Data writes the radio text there again,
                            ' so it is not shown.
                            If In_no = "8" Then
                                nam0.Text = (Para_Data(3))
                            End If
                        Case "第１部位"
                            ' Every line of a part carries the part name, so the box is
                            ' overwritten on each line and the last line's name is the one that
                            ' stays.
                            nam1.Text = (Para_Data(2))
                            ' Rows are added in file order after the clear, so Wrk_Gyou1 is the
                            ' index of the row just added.
                            DataGridView101.Rows.Add()
                            For Colu = 0 To Grid100_Col_n
                                ' Column Colu takes field Colu + 3. With Grid100_Col_n = 1,
                                ' columns 0 and 1 come from fields 3 and 4.
                                DataGridView101(Colu, Wrk_Gyou1).Value = Para_Data(Colu + 3)
                            Next Colu
                            Wrk_Gyou1 = Wrk_Gyou1 + 1

                        Case "第２部位"
                            nam2.Text = (Para_Data(2))
                            DataGridView102.Rows.Add()
                            For Colu = 0 To Grid100_Col_n
                                DataGridView102(Colu, Wrk_Gyou2).Value = Para_Data(Colu + 3)
                            Next Colu
                            Wrk_Gyou2 = Wrk_Gyou2 + 1

                        Case "第３部位"
                            nam3.Text = (Para_Data(2))
                            DataGridView103.Rows.Add()
                            For Colu = 0 To Grid100_Col_n
                                DataGridView103(Colu, Wrk_Gyou3).Value = Para_Data(Colu + 3)
                            Next Colu
                            Wrk_Gyou3 = Wrk_Gyou3 + 1

                        Case "第４部位"
                            nam4.Text = (Para_Data(2))
                            DataGridView104.Rows.Add()
                            For Colu = 0 To Grid100_Col_n
                                DataGridView104(Colu, Wrk_Gyou4).Value = Para_Data(Colu + 3)
                            Next Colu
                            Wrk_Gyou4 = Wrk_Gyou4 + 1

                        Case "第５部位"
                            nam5.Text = (Para_Data(2))
                            DataGridView105.Rows.Add()
                            For Colu = 0 To Grid100_Col_n
                                DataGridView105(Colu, Wrk_Gyou5).Value = Para_Data(Colu + 3)
                            Next Colu
                            Wrk_Gyou5 = Wrk_Gyou5 + 1

                    End Select

                Loop

                ' The file is closed only inside the size check. An empty file is never opened, so
                ' there is nothing to close in that case.
                FileClose(201)

            End If

        End If

    End Sub

    '******************************************************************************
    '                       マスター情報設定
    '******************************************************************************
    '　　引数　In_no : 積算区分

    Private Sub Put_Master_Data(ByRef In_no As String)

        ' Writes the grids to the category's temporary file and then rebuilds the whole data file
        ' through Connection_Data. It accepts the same "1" to "9" codes as Get_Master_Data and
        ' exits on any other code without writing anything.
        Dim In_Nam As String                '積算名
        Dim Wrk_Boby As String              '文字列転記領域
        Dim Wrk_Name As String              '文字列転記領域
        Dim Wrk_Filename As String
        Dim Colu As Int16 '列
        Dim Row As Int16 '行

        '積算区分に基づく、名称取得 
        Select Case In_no
            Case "1"
                In_Nam = RadioButton1.Text
            Case "2"
                In_Nam = RadioButton2.Text
            Case "3"
                In_Nam = RadioButton3.Text
            Case "4"
                In_Nam = RadioButton4.Text
            Case "5"
                In_Nam = RadioButton5.Text
            Case "6"
                In_Nam = RadioButton6.Text
            Case "7"
                In_Nam = RadioButton7.Text
            Case "8"
                In_Nam = RadioButton8.Text
            Case "9"
                In_Nam = RadioButton9.Text
            Case Else
                Exit Sub
        End Select

        ' Every line starts with the category code and a separator. Data_Development later uses
        ' this to route the line back to its category.
        Wrk_Boby = In_no & Ele_k
        Wrk_Name = ""

        'マスターファイル書込み
        Wrk_Filename = Data_Dir & "\mas_Bui_Nam_" & In_no & ".tmp"
        ' Output mode truncates the file, so afterwards it holds exactly what the screen shows.
        FileOpen(101, Wrk_Filename, OpenMode.Output)

        ' For category 3 with button text T, the header is 3, 積算名称, T, T joined by Ele_k. Category
        ' 8 stores the trimmed nam0 text as the fourth field instead, and Get_Master_Data shows
        ' that field back in nam0.
        If In_no = "8" Then
            Wrk_Name = Wrk_Boby & "積算名称" & Ele_k & In_Nam & Ele_k & Trim(nam0.Text)
        Else
            Wrk_Name = Wrk_Boby & "積算名称" & Ele_k & In_Nam & Ele_k & In_Nam
        End If

        PrintLine(101, Wrk_Name)
        ' Rows whose column 0 is empty or only spaces are not written. This skips an uncommitted
        ' new row, and it also drops a row that has data only in column 1.
        For Row = 0 To DataGridView101.RowCount - 1
            If Len(Trim((DataGridView101(0, Row).Value))) > 0 Then

                ' Each row line is code, tag, trimmed part name and then the untrimmed column
                ' values, for example 3, 第１部位, N, a, b. An empty cell becomes an empty field.
                Wrk_Name = Wrk_Boby & "第１部位" & Ele_k & Trim(nam1.Text)
                For Colu = 0 To Grid100_Col_n
                    Wrk_Name = Wrk_Name & Ele_k & (DataGridView101(Colu, Row).Value)
                Next Colu
                PrintLine(101, Wrk_Name)
            End If

        Next Row

        ' Grids 102 to 105 follow the same pattern with their own tag and name box. Writing the
        ' grids in part order puts all part 1 rows before part 2 rows in the file.
        For Row = 0 To DataGridView102.RowCount - 1
            If Len(Trim((DataGridView102(0, Row).Value))) > 0 Then
                Wrk_Name = Wrk_Boby & "第２部位" & Ele_k & Trim(nam2.Text)
                For Colu = 0 To Grid100_Col_n
                    Wrk_Name = Wrk_Name & Ele_k & (DataGridView102(Colu, Row).Value)
                Next Colu
                PrintLine(101, Wrk_Name)
            End If

        Next Row

        For Row = 0 To DataGridView103.RowCount - 1
            If Len(Trim((DataGridView103(0, Row).Value))) > 0 Then
                Wrk_Name = Wrk_Boby & "第３部位" & Ele_k & Trim(nam3.Text)
                For Colu = 0 To Grid100_Col_n
                    Wrk_Name = Wrk_Name & Ele_k & (DataGridView103(Colu, Row).Value)
                Next Colu
                PrintLine(101, Wrk_Name)
            End If

        Next Row

        For Row = 0 To DataGridView104.RowCount - 1
            If Len(Trim((DataGridView104(0, Row).Value))) > 0 Then
                Wrk_Name = Wrk_Boby & "第４部位" & Ele_k & Trim(nam4.Text)
                For Colu = 0 To Grid100_Col_n
                    Wrk_Name = Wrk_Name & Ele_k & (DataGridView104(Colu, Row).Value)
                Next Colu
                PrintLine(101, Wrk_Name)
            End If
        Next Row

        For Row = 0 To DataGridView105.RowCount - 1
            If Len(Trim((DataGridView105(0, Row).Value))) > 0 Then
                Wrk_Name = Wrk_Boby & "第５部位" & Ele_k & Trim(nam5.Text)
                For Colu = 0 To Grid100_Col_n
                    Wrk_Name = Wrk_Name & Ele_k & (DataGridView105(Colu, Row).Value)
                Next Colu
                PrintLine(101, Wrk_Name)
            End If
        Next Row

        ' The file must be closed before Connection_Data reopens it for reading as file number 1.
        FileClose(101)
        ' Every save also rewrites Data_path, so switching category or closing the form persists
        ' the edits straight away.
        Call Connection_Data()
    End Sub


    '******************************************************************************
    '                       データの連結処理
    '******************************************************************************
    Private Sub Connection_Data()
        ' Rejoins the nine temporary files, in category order 1 to 9, into mas_Bui_Nam_Work.tmp,
        ' dropping blank lines. If the result is non-empty it replaces Data_path. A missing or
        ' empty category file adds nothing. It uses file numbers 11 and 1, so it must not run
        ' while Data_Development holds them open.
        Dim Wrk_Str_R As String
        Dim Wrk_Filename_R As String
        Dim Wrk_Filename_W As String
        Dim Wrk_Kt_Seq As Integer
        Dim Wrk_Cnt As Integer

        Wrk_Str_R = ""
        Wrk_Filename_W = Data_Dir & "\mas_Bui_Nam_Work.tmp"                        '対象工程ワークデータファイル名称
        FileOpen(11, Wrk_Filename_W, OpenMode.Output)

        ' The fixed range 1 to 9 matches the nine radio buttons. A category outside it would never
        ' be written back into the data file.
        For Wrk_Kt_Seq = 1 To 9
            If Len(Trim(Str(Wrk_Kt_Seq))) > 0 Then
                ' Str puts a leading space before a positive number. Str(3) gives " 3", which Trim
                ' turns into "3", naming mas_Bui_Nam_3.tmp.
                Wrk_Filename_R = Data_Dir & "\mas_Bui_Nam_" & Trim(Str(Wrk_Kt_Seq)) & ".tmp"                          '対象工程ワークデータファイル名称
                If Len(Dir(Wrk_Filename_R, FileAttribute.Normal)) > 0 Then  '対象ファイル存在?
                    If FileLen(Wrk_Filename_R) > 0 Then
                        FileOpen(1, Wrk_Filename_R, OpenMode.Input)                                             '対象ファイルオープン
                        Do Until EOF(1)
                            Wrk_Str_R = LineInput(1)
                            ' Blank lines are not copied, so empty lines in a temporary file do
                            ' not reach the data file.
                            If Len(Trim(Wrk_Str_R)) > 0 Then
                                PrintLine(11, Wrk_Str_R)
                            End If
                            Wrk_Cnt = Wrk_Cnt + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next Wrk_Kt_Seq

        FileClose(11)

        ' Data_path is replaced only when the joined file has content. If all nine category files
        ' are missing or empty, the existing data file is kept and the work file is left where it
        ' is.
        If Len(Dir(Wrk_Filename_W, FileAttribute.Normal)) > 0 Then                '対象ファイル存在?
            If FileLen(Wrk_Filename_W) > 0 Then
                If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then             '対象ファイル存在?
                    ' The old file is deleted first because Rename fails when the target name
                    ' already exists.
                    Kill(Data_path)
                End If
                Rename(Wrk_Filename_W, Data_path)
            End If
        End If
    End Sub
    '******************************************************************************
    '                      メッセージボックス処理
    '******************************************************************************
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        ' Shows the message with only an OK button and taitl as the caption.
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)

    End Sub

    '******************************************************************************
    '                       マスターの情報取得(RadioButton1_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Runs both when the button becomes checked and when it becomes unchecked. When checked,
        ' it loads category 1 into the grids. When unchecked, the grids still show category 1, so
        ' they are saved under "1" and the data file is rebuilt. The save relies on running before
        ' the newly checked button's Get_Master_Data clears the grids.
        Dim In_no As String         '積算区分 
        If RadioButton1.Checked = True Then                                     'ラジオ釦１選択?
            In_no = "1"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            ' The code is fixed to this button's own number, not to whatever button is now
            ' checked, so the edits are saved back to the category they were loaded from.
            In_no = "1"
            Call Put_Master_Data(In_no)
        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton2_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Same load-on-check and save-on-uncheck pair as RadioButton1, using the code "2".
        Dim In_no As String         '積算区分 
        If RadioButton2.Checked = True Then                                     'ラジオ釦２選択?
            In_no = "2"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "2"
            Call Put_Master_Data(In_no)

        End If
    End Sub

    '******************************************************************************
    '                       マスターの情報取得(RadioButton3_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Same pair as RadioButton1, using the code "3".
        Dim In_no As String         '積算区分 
        If RadioButton3.Checked = True Then                                     'ラジオ釦３選択?
            In_no = "3"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "3"
            Call Put_Master_Data(In_no)

        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton4_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' Same pair as RadioButton1, using the code "4".
        Dim In_no As String         '積算区分 
        If RadioButton4.Checked = True Then                                     'ラジオ釦４選択?
            In_no = "4"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "4"
            Call Put_Master_Data(In_no)
        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton5_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ' Same pair as RadioButton1, using the code "5".
        Dim In_no As String         '積算区分 
        If RadioButton5.Checked = True Then                                     'ラジオ釦５選択?
            In_no = "5"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "5"
            Call Put_Master_Data(In_no)
        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton6_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ' Same pair as RadioButton1, using the code "6".
        Dim In_no As String         '積算区分 
        If RadioButton6.Checked = True Then                                     'ラジオ釦６選択?
            In_no = "6"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "6"
            Call Put_Master_Data(In_no)

        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton7_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' Same pair as RadioButton1, using the code "7".
        Dim In_no As String         '積算区分 
        If RadioButton7.Checked = True Then                                     'ラジオ釦７選択?
            In_no = "7"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "7"
            Call Put_Master_Data(In_no)
        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton8_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ' Same pair as RadioButton1, using the code "8". This is the only category whose load and
        ' save also carry the nam0 text.
        Dim In_no As String         '積算区分 
        If RadioButton8.Checked = True Then                                     'ラジオ釦８選択?
            In_no = "8"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "8"
            Call Put_Master_Data(In_no)

        End If
    End Sub
    '******************************************************************************
    '                       マスターの情報取得(RadioButton9_CheckedChanged)
    '******************************************************************************
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ' Same pair as RadioButton1, using the code "9", the last code that Connection_Data's loop
        ' reads back.
        Dim In_no As String         '積算区分 
        If RadioButton9.Checked = True Then                                     'ラジオ釦９選択?
            In_no = "9"
            Call Get_Master_Data(In_no)                                         'マスター情報取得
        Else
            In_no = "9"
            Call Put_Master_Data(In_no)
        End If
    End Sub

    '******************************************************************************
    '                       データグリッド101　セル終了編集操作処理
    '******************************************************************************
    Private Sub DataGridView101_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' Passes the grid, the event arguments and this handler itself to Edit_On_New_Row. When it
        ' returns True, this handler does nothing further.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        Dim Colu As Int16 '列
        ' The first row has no row above it to copy from, so edits there are ignored.
        If DataGridView101.CurrentCellAddress.Y <= 0 Then Exit Sub                              '先頭行は除外
        If DataGridView101.CurrentCellAddress.X <> 0 Then Exit Sub                              '対象列チェック
        ' Reads the row recorded by DataGridView101_CellEnter. Only a column 0 value that is
        ' exactly "*" once spaces are trimmed goes on.
        If Trim(DataGridView101(0, DataGrid101_Cell_Y).Value) <> "*" Then Exit Sub              '終了文字チェック
        ' Copies every column from the row above over the current row, replacing the "*". Typing
        ' "*" in column 0 of row 4 makes row 4 a copy of row 3's columns 0 and 1.
        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView101(Colu, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(Colu, DataGridView101.CurrentCellAddress.Y - 1).Value
        Next Colu
    End Sub

    '******************************************************************************
    '                       データグリッド101　セルフォーカス設定処理
    '******************************************************************************
    Private Sub DataGridView101_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter

        ' Records the position on every cell entry so that the CellEndEdit check can find the row
        ' being edited. Clr_Text resets both values to 0.
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X           'セル退避
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

    End Sub


    '******************************************************************************
    '                       データグリッド102　セル終了編集操作処理
    '******************************************************************************
    Private Sub DataGridView102_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView102.CellEndEdit
        ' Same "*" copy-down rule as DataGridView101_CellEndEdit, checked against the row in
        ' DataGrid102_Cell_Y.
        If Edit_On_New_Row(DataGridView102, e, AddressOf DataGridView102_CellEndEdit) Then Exit Sub
        Dim Colu As Int16 '列
        If DataGridView102.CurrentCellAddress.Y <= 0 Then Exit Sub                              '先頭行は除外
        If DataGridView102.CurrentCellAddress.X <> 0 Then Exit Sub                              '対象列チェック
        If Trim(DataGridView102(0, DataGrid102_Cell_Y).Value) <> "*" Then Exit Sub              '終了文字チェック
        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView102(Colu, DataGridView102.CurrentCellAddress.Y).Value = DataGridView102(Colu, DataGridView102.CurrentCellAddress.Y - 1).Value
        Next Colu

    End Sub

    '******************************************************************************
    '                       データグリッド102　セルフォーカス設定処理
    '******************************************************************************
    Private Sub DataGridView102_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView102.CellEnter

        ' Records the position for DataGridView102_CellEndEdit.
        DataGrid102_Cell_X = DataGridView102.CurrentCellAddress.X                           'セル退避
        DataGrid102_Cell_Y = DataGridView102.CurrentCellAddress.Y

    End Sub

    '******************************************************************************
    '                       データグリッド103　セル終了編集操作処理
    '******************************************************************************
    Private Sub DataGridView103_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView103.CellEndEdit
        ' Same "*" copy-down rule, checked against the row in DataGrid103_Cell_Y.
        If Edit_On_New_Row(DataGridView103, e, AddressOf DataGridView103_CellEndEdit) Then Exit Sub
        Dim Colu As Int16 '列
        If DataGridView103.CurrentCellAddress.Y <= 0 Then Exit Sub                              '先頭行は除外
        If DataGridView103.CurrentCellAddress.X <> 0 Then Exit Sub                              '対象列チェック
        If Trim(DataGridView103(0, DataGrid103_Cell_Y).Value) <> "*" Then Exit Sub              '終了文字チェック
        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView103(Colu, DataGridView103.CurrentCellAddress.Y).Value = DataGridView103(Colu, DataGridView103.CurrentCellAddress.Y - 1).Value
        Next Colu

    End Sub

    '******************************************************************************
    '                       データグリッド103　セルフォーカス設定処理
    '******************************************************************************
    Private Sub DataGridView103_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView103.CellEnter

        ' Records the position for DataGridView103_CellEndEdit.
        DataGrid103_Cell_X = DataGridView103.CurrentCellAddress.X                           'セル退避
        DataGrid103_Cell_Y = DataGridView103.CurrentCellAddress.Y

    End Sub


    '******************************************************************************
    '                       データグリッド104　セル終了編集操作処理
    '******************************************************************************
    Private Sub DataGridView104_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView104.CellEndEdit
        ' Same "*" copy-down rule, checked against the row in DataGrid104_Cell_Y.
        If Edit_On_New_Row(DataGridView104, e, AddressOf DataGridView104_CellEndEdit) Then Exit Sub
        Dim Colu As Int16 '列
        If DataGridView104.CurrentCellAddress.Y <= 0 Then Exit Sub                              '先頭行は除外
        If DataGridView104.CurrentCellAddress.X <> 0 Then Exit Sub                              '対象列チェック
        If Trim(DataGridView104(0, DataGrid104_Cell_Y).Value) <> "*" Then Exit Sub              '終了文字チェック
        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView104(Colu, DataGridView104.CurrentCellAddress.Y).Value = DataGridView104(Colu, DataGridView104.CurrentCellAddress.Y - 1).Value
        Next Colu

    End Sub

    '******************************************************************************
    '                       データグリッド104　セルフォーカス設定処理
    '******************************************************************************
    Private Sub DataGridView104_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView104.CellEnter

        ' Records the position for DataGridView104_CellEndEdit.
        DataGrid104_Cell_X = DataGridView104.CurrentCellAddress.X                           'セル退避
        DataGrid104_Cell_Y = DataGridView104.CurrentCellAddress.Y

    End Sub

    '******************************************************************************
    '                       データグリッド105　セル終了編集操作処理
    '******************************************************************************
    Private Sub DataGridView105_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView105.CellEndEdit
        ' Same "*" copy-down rule, checked against the row in DataGrid105_Cell_Y.
        If Edit_On_New_Row(DataGridView105, e, AddressOf DataGridView105_CellEndEdit) Then Exit Sub
        Dim Colu As Int16 '列
        If DataGridView105.CurrentCellAddress.Y <= 0 Then Exit Sub                              '先頭行は除外
        If DataGridView105.CurrentCellAddress.X <> 0 Then Exit Sub                              '対象列チェック
        If Trim(DataGridView105(0, DataGrid105_Cell_Y).Value) <> "*" Then Exit Sub              '終了文字チェック
        For Colu = 0 To Grid100_Col_n                                               '列中の最終列まで繰り返し
            DataGridView105(Colu, DataGridView105.CurrentCellAddress.Y).Value = DataGridView105(Colu, DataGridView105.CurrentCellAddress.Y - 1).Value
        Next Colu

    End Sub

    '******************************************************************************
    '                       データグリッド105　セルフォーカス設定処理
    '******************************************************************************
    Private Sub DataGridView105_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView105.CellEnter

        ' Records the position for DataGridView105_CellEndEdit.
        DataGrid105_Cell_X = DataGridView105.CurrentCellAddress.X                           'セル退避
        DataGrid105_Cell_Y = DataGridView105.CurrentCellAddress.Y

    End Sub
    '******************************************************************************
    '                      キーボード下処理
    '******************************************************************************
    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        ' KeyData must equal Insert exactly, so Insert held with Shift or Ctrl does not match. The
        ' new blank row goes above the current row, which requires a current cell.
        If e.KeyData = Keys.Insert Then
            ' Enter is swallowed and a Tab is sent instead, so Enter moves across to the next cell
            ' rather than down to the next row.
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        Else
            '行終了判断
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                'デフォルトの動作を取り消す
                e.Handled = True
                'TAB キーを押したことにする
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    '******************************************************************************
    '                      マウス押下処理
    '******************************************************************************
    Private Sub DataGridView101_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' MouseButtons values are bit flags. Right is &H200000, so integer division by &H100000
        ' gives 2, while Left gives 1. That is why Btn = 2 below means the right button.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim Shift As Short
        'Shift: Shift、Ctrl、Alt キーの状態を表す値。
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'マウスの右ボタンが押された時の処理。
        If Btn = 2 Then
            '現在のマウス ポインタの位置を画面座標（スクリーン座標）で取得する。
            Dim MousePos As Point = System.Windows.Forms.Control.MousePosition
            'GetCellCount: 選択されているセルの総数を返す。
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ' Whether the four items are enabled depends only on whether any cell is selected. The
            ' menu appears at the pointer's screen position. It is shared by all five grids, and
            ' its handlers pick the grid by TabControl1.SelectedIndex, not by which grid was
            ' clicked.
            ContextMenuStrip100.Show(MousePos)
        End If
    End Sub
    '******************************************************************************
    '                      キーボード下処理
    '******************************************************************************
    Private Sub DataGridView102_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView102.KeyDown
        ' Same Insert and Enter handling as DataGridView101_KeyDown, for the second grid.
        If e.KeyData = Keys.Insert Then
            DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)
        Else
            '行終了判断
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                'デフォルトの動作を取り消す
                e.Handled = True
                'TAB キーを押したことにする
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    '******************************************************************************
    '                      マウス押下処理
    '******************************************************************************
    Private Sub DataGridView102_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView102.MouseUp
        ' Same right-button test and shared menu as DataGridView101_MouseUp, with the enable state
        ' taken from this grid's selection.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim Shift As Short
        'Shift: Shift、Ctrl、Alt キーの状態を表す値。
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'マウスの右ボタンが押された時の処理。
        If Btn = 2 Then
            '現在のマウス ポインタの位置を画面座標（スクリーン座標）で取得する。
            Dim MousePos As Point = System.Windows.Forms.Control.MousePosition
            'GetCellCount: 選択されているセルの総数を返す。

            If DataGridView102.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip100.Show(MousePos)
        End If
    End Sub
    '******************************************************************************
    '                      キーボード下処理
    '******************************************************************************
    Private Sub DataGridView103_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView103.KeyDown
        ' Same Insert and Enter handling, for the third grid.
        If e.KeyData = Keys.Insert Then
            DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)
        Else
            '行終了判断
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                'デフォルトの動作を取り消す
                e.Handled = True
                'TAB キーを押したことにする
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    '******************************************************************************
    '                      マウス押下処理
    '******************************************************************************
    Private Sub DataGridView103_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView103.MouseUp
        ' Same right-button menu, with the enable state taken from the third grid.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim Shift As Short
        'Shift: Shift、Ctrl、Alt キーの状態を表す値。
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'マウスの右ボタンが押された時の処理。
        If Btn = 2 Then
            '現在のマウス ポインタの位置を画面座標（スクリーン座標）で取得する。
            Dim MousePos As Point = System.Windows.Forms.Control.MousePosition
            'GetCellCount: 選択されているセルの総数を返す。

            If DataGridView103.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip100.Show(MousePos)
        End If
    End Sub
    '******************************************************************************
    '                      キーボード下処理
    '******************************************************************************
    Private Sub DataGridView104_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView104.KeyDown
        ' Same Insert and Enter handling, for the fourth grid.
        If e.KeyData = Keys.Insert Then
            DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)
        Else
            '行終了判断
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                'デフォルトの動作を取り消す
                e.Handled = True
                'TAB キーを押したことにする
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    '******************************************************************************
    '                      マウス押下処理
    '******************************************************************************
    Private Sub DataGridView104_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView104.MouseUp
        ' Same right-button menu, with the enable state taken from the fourth grid.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim Shift As Short
        'Shift: Shift、Ctrl、Alt キーの状態を表す値。
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'マウスの右ボタンが押された時の処理。
        If Btn = 2 Then
            '現在のマウス ポインタの位置を画面座標（スクリーン座標）で取得する。
            Dim MousePos As Point = System.Windows.Forms.Control.MousePosition
            'GetCellCount: 選択されているセルの総数を返す。

            If DataGridView104.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip100.Show(MousePos)
        End If
    End Sub

    '******************************************************************************
    '                      キーボード下処理
    '******************************************************************************
    Private Sub DataGridView105_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView105.KeyDown
        ' Same Insert and Enter handling, for the fifth grid.
        If e.KeyData = Keys.Insert Then
            DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)
        Else
            '行終了判断
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                'デフォルトの動作を取り消す
                e.Handled = True
                'TAB キーを押したことにする
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    '******************************************************************************
    '                      マウス押下処理
    '******************************************************************************
    Private Sub DataGridView105_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView105.MouseUp
        ' Same right-button menu, with the enable state taken from the fifth grid.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim Shift As Short
        'Shift: Shift、Ctrl、Alt キーの状態を表す値。
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'マウスの右ボタンが押された時の処理。
        If Btn = 2 Then
            '現在のマウス ポインタの位置を画面座標（スクリーン座標）で取得する。
            Dim MousePos As Point = System.Windows.Forms.Control.MousePosition
            'GetCellCount: 選択されているセルの総数を返す。

            If DataGridView105.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip100.Show(MousePos)
        End If
    End Sub

    '***************************************************************************
    '                      行挿入処理（103:行追加)
    '***************************************************************************
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click
        ' Tab index 0 to 4 maps to grids 101 to 105, and this mapping is used by all four menu
        ' handlers. A blank row goes above the current cell's row. Any other index does nothing.
        Select Case TabControl1.SelectedIndex
            Case 0
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
            Case 1
                DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)
            Case 2
                DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)
            Case 3
                DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)
            Case 4
                DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)
        End Select
    End Sub

    '***************************************************************************
    '                      行コピー処理（100:行コピー)
    '***************************************************************************
    Private Sub 行コピー100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        ' Copies the selected rows of the grid on the selected tab into DataGrid100_Select_y and
        ' leaves the grid itself unchanged. Paste later inserts the buffered rows.
        Dim Colu As Int16
        Dim Set_Colu As Int16
        Dim Set_Row As Short
        Dim Grid_status As DataGridViewElementStates

        Select Case TabControl1.SelectedIndex
            Case 0
                ' The number of selected rows sets the buffer size and becomes the row count that
                ' paste uses.
                DataGrid100_Select_n = DataGridView101.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
            Case 1
                DataGrid100_Select_n = DataGridView102.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
            Case 2
                DataGrid100_Select_n = DataGridView103.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
            Case 3
                DataGrid100_Select_n = DataGridView104.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
            Case 4
                DataGrid100_Select_n = DataGridView105.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
        End Select

        ' ReDim without Preserve throws away the previous buffer. The upper bound Select_n leaves
        ' one spare slot: with 3 selected rows, rows 0 to 3 exist and rows 0 to 2 are filled.
        ReDim DataGrid100_Select_y(Grid100_Col_n, DataGrid100_Select_n)                'コピーデータ格納域
        Set_Row = 0

        Select Case TabControl1.SelectedIndex
            Case 0
                ' Rows are stored in the order SelectedRows enumerates them, which need not be
                ' top-to-bottom grid order.
                For Each r As DataGridViewRow In DataGridView101.SelectedRows
                    For Colu = 0 To Grid100_Col_n                                      '列中の最終列まで繰り返し
                        DataGrid100_Select_y(Colu, Set_Row) = DataGridView101(Colu, r.Index).Value
                    Next Colu
                    Set_Row = Set_Row + 1
                Next
            Case 1
                For Each r As DataGridViewRow In DataGridView102.SelectedRows
                    For Colu = 0 To Grid100_Col_n                                      '列中の最終列まで繰り返し
                        DataGrid100_Select_y(Colu, Set_Row) = DataGridView102(Colu, r.Index).Value
                    Next Colu
                    Set_Row = Set_Row + 1
                Next
            Case 2
                For Each r As DataGridViewRow In DataGridView103.SelectedRows
                    For Colu = 0 To Grid100_Col_n                                      '列中の最終列まで繰り返し
                        DataGrid100_Select_y(Colu, Set_Row) = DataGridView103(Colu, r.Index).Value
                    Next Colu
                    Set_Row = Set_Row + 1
                Next
            Case 3
                For Each r As DataGridViewRow In DataGridView104.SelectedRows
                    For Colu = 0 To Grid100_Col_n                                      '列中の最終列まで繰り返し
                        DataGrid100_Select_y(Colu, Set_Row) = DataGridView104(Colu, r.Index).Value
                    Next Colu
                    Set_Row = Set_Row + 1
                Next
            Case 4
                For Each r As DataGridViewRow In DataGridView105.SelectedRows
                    ' Uses Set_Colu instead of Colu, with the same result as the other branches.
                    For Set_Colu = 0 To Grid100_Col_n                        '列中の最終列まで繰り返し
                        DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView105(Set_Colu, r.Index).Value
                    Next Set_Colu
                    Set_Row = Set_Row + 1

                Next
        End Select
    End Sub

    '***************************************************************************
    '                      行貼付処理（101:行貼付（挿入））
    '***************************************************************************
    Private Sub 行貼付け101ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        ' Inserts the buffered rows at the current row of the grid on the selected tab, after a
        ' confirmation.
        Dim message As String
        Dim MsgRtn As MsgBoxResult
        Dim Row_Len As Integer
        Dim Colu As Int16
        Dim Set_Row As Short


        ' Shows only a notice when nothing has been copied yet, or when the last copy or delete
        ' found no selected rows.
        If DataGrid100_Select_n <= 0 Then
            message = "<コピー元の行>が指定されていません。"
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            message = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ' Only Yes pastes. No and Cancel both leave the grid untouched.
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            '<いいえ>選択時処理
            If MsgRtn = MsgBoxResult.Yes Then
                Row_Len = 0
                Select Case TabControl1.SelectedIndex
                    Case 0
                        ' The insertion point is the current cell's row, so a current cell must
                        ' exist on that grid.
                        Row_Len = DataGridView101.CurrentCell.RowIndex
                    Case 1
                        Row_Len = DataGridView102.CurrentCell.RowIndex
                    Case 2
                        Row_Len = DataGridView103.CurrentCell.RowIndex
                    Case 3
                        Row_Len = DataGridView104.CurrentCell.RowIndex
                    Case 4
                        Row_Len = DataGridView105.CurrentCell.RowIndex
                End Select

                ' The buffer is walked from its last row to its first. With the current row at 5
                ' and two buffered rows, buffer row 1 goes in at 5 and buffer row 0 at 6, so the
                ' pasted order is the reverse of the buffer order.
                For Set_Row = DataGrid100_Select_n - 1 To 0 Step -1
                    Select Case TabControl1.SelectedIndex
                        Case 0
                            DataGridView101.Rows.Insert(Row_Len)
                            For Colu = 0 To Grid100_Col_n                       '列中の最終列まで繰り返し
                                DataGridView101(Colu, Row_Len).Value = DataGrid100_Select_y(Colu, Set_Row)
                            Next Colu
                        Case 1
                            DataGridView102.Rows.Insert(Row_Len)
                            For Colu = 0 To Grid100_Col_n                       '列中の最終列まで繰り返し
                                DataGridView102(Colu, Row_Len).Value = DataGrid100_Select_y(Colu, Set_Row)
                            Next Colu
                        Case 2
                            DataGridView103.Rows.Insert(Row_Len)
                            For Colu = 0 To Grid100_Col_n                       '列中の最終列まで繰り返し
                                DataGridView103(Colu, Row_Len).Value = DataGrid100_Select_y(Colu, Set_Row)
                            Next Colu
                        Case 3
                            DataGridView104.Rows.Insert(Row_Len)
                            For Colu = 0 To Grid100_Col_n                       '列中の最終列まで繰り返し
                                DataGridView104(Colu, Row_Len).Value = DataGrid100_Select_y(Colu, Set_Row)
                            Next Colu
                        Case 4
                            DataGridView105.Rows.Insert(Row_Len)
                            For Colu = 0 To Grid100_Col_n                       '列中の最終列まで繰り返し
                                DataGridView105(Colu, Row_Len).Value = DataGrid100_Select_y(Colu, Set_Row)
                            Next Colu

                    End Select
                    ' Moving the insertion point down one row places each new row below the
                    ' previous one. The row that was current ends up after all of the pasted rows.
                    Row_Len = Row_Len + 1
                Next Set_Row

            ElseIf MsgRtn = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

    End Sub

    '***************************************************************************
    '                      行削除処理（102:行削除)
    '***************************************************************************
    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        ' Deletes the selected rows of the grid on the selected tab after a confirmation. Each row
        ' is first stored in the copy buffer and DataGrid100_Select_n is set, so the deleted rows
        ' can be pasted back, which makes this act like a cut.
        Dim message As String
        Dim MsgRtn As MsgBoxResult
        Dim Grid_status As DataGridViewElementStates
        Dim Set_Colu As Integer
        Dim Set_Row As Integer


        message = "<選択行>を削除します。よろしいですか？"
        MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        '<いいえ>選択時処理
        If MsgRtn = MsgBoxResult.Yes Then
            Select Case TabControl1.SelectedIndex
                Case 0
                    ' Sizes the buffer the same way the copy handler does.
                    DataGrid100_Select_n = DataGridView101.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
                Case 1
                    DataGrid100_Select_n = DataGridView102.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
                Case 2
                    DataGrid100_Select_n = DataGridView103.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
                Case 3
                    DataGrid100_Select_n = DataGridView104.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
                Case 4
                    DataGrid100_Select_n = DataGridView105.Rows.GetRowCount(Grid_status.Selected)      'コピー選択行数
            End Select

            ReDim DataGrid100_Select_y(Grid100_Col_n, DataGrid100_Select_n)                'コピーデータ格納域
            Set_Row = 0

            Select Case TabControl1.SelectedIndex
                Case 0
                    ' From here to the end of the handler, any runtime error skips to the next
                    ' statement instead of stopping the handler.
                    On Error Resume Next
                    For Each r As DataGridViewRow In DataGridView101.SelectedRows
                        For Set_Colu = 0 To Grid100_Col_n        '列中の最終列まで繰り返し
                            DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView101(Set_Colu, r.Index).Value
                        Next Set_Colu
                        Set_Row = Set_Row + 1
                        ' The row's values are buffered before the row is removed, and Set_Row
                        ' advances in the order the rows are visited.
                        DataGridView101.Rows.Remove(DataGridView101.Rows(r.Index))
                    Next

                Case 1
                    On Error Resume Next
                    For Each r As DataGridViewRow In DataGridView102.SelectedRows
                        For Set_Colu = 0 To Grid100_Col_n        '列中の最終列まで繰り返し
                            DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView102(Set_Colu, r.Index).Value
                        Next Set_Colu
                        Set_Row = Set_Row + 1
                        DataGridView102.Rows.Remove(DataGridView102.Rows(r.Index))
                    Next

                Case 2
                    On Error Resume Next
                    For Each r As DataGridViewRow In DataGridView103.SelectedRows
                        For Set_Colu = 0 To Grid100_Col_n        '列中の最終列まで繰り返し
                            DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView103(Set_Colu, r.Index).Value
                        Next Set_Colu
                        Set_Row = Set_Row + 1
                        DataGridView103.Rows.Remove(DataGridView103.Rows(r.Index))
                    Next

                Case 3
                    On Error Resume Next
                    For Each r As DataGridViewRow In DataGridView104.SelectedRows
                        For Set_Colu = 0 To Grid100_Col_n        '列中の最終列まで繰り返し
                            DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView104(Set_Colu, r.Index).Value
                        Next Set_Colu
                        Set_Row = Set_Row + 1
                        DataGridView104.Rows.Remove(DataGridView104.Rows(r.Index))
                    Next

                Case 4
                    On Error Resume Next
                    For Each r As DataGridViewRow In DataGridView105.SelectedRows
                        For Set_Colu = 0 To Grid100_Col_n        '列中の最終列まで繰り返し
                            DataGrid100_Select_y(Set_Colu, Set_Row) = DataGridView105(Set_Colu, r.Index).Value
                        Next Set_Colu
                        Set_Row = Set_Row + 1
                        DataGridView105.Rows.Remove(DataGridView105.Rows(r.Index))
                    Next
            End Select

        ElseIf MsgRtn = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    '******************************************************************************
    '                      名称1キーボード下処理
    '******************************************************************************
    Private Sub nam1_Enter(sender As Object, e As EventArgs) Handles nam1.Enter
        ' Selecting all of the text on entry means typing replaces the old part name.
        nam1.SelectAll()
    End Sub

    ''' <summary>
    ''' KeyCode 40 is the Down arrow key. Down or Enter moves focus to the first part's grid.
    ''' </summary>
    Private Sub nam1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles nam1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'キーコード(KeyCode)が下矢印キー(40)の場合の処理。
        If KeyCode = 40 Or KeyCode = Keys.Enter Then
            DataGridView101.Focus()
        End If
    End Sub

    Private Sub nam1_Leave(sender As Object, e As EventArgs) Handles nam1.Leave
    End Sub

    '******************************************************************************
    '                      名称2キーボード下処理
    '******************************************************************************
    Private Sub nam2_Enter(sender As Object, e As EventArgs) Handles nam2.Enter
        ' Selects all of the text on entry, as nam1 does.
        nam2.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter moves focus to the second part's grid.
    ''' </summary>
    Private Sub nam2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles nam2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'キーコード(KeyCode)が下矢印キー(40)の場合の処理。
        If KeyCode = 40 Or KeyCode = Keys.Enter Then
            DataGridView102.Focus()
        End If
    End Sub

    Private Sub nam2_Leave(sender As Object, e As EventArgs) Handles nam2.Leave
    End Sub

    '******************************************************************************
    '                      名称3キーボード下処理
    '******************************************************************************
    Private Sub nam3_Enter(sender As Object, e As EventArgs) Handles nam3.Enter
        ' Selects all of the text on entry, as nam1 does.
        nam3.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter moves focus to the third part's grid.
    ''' </summary>
    Private Sub nam3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles nam3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'キーコード(KeyCode)が下矢印キー(40)の場合の処理。
        If KeyCode = 40 Or KeyCode = Keys.Enter Then
            DataGridView103.Focus()
        End If
    End Sub

    Private Sub nam3_Leave(sender As Object, e As EventArgs) Handles nam3.Leave
    End Sub

    '******************************************************************************
    '                      名称4キーボード下処理
    '******************************************************************************
    Private Sub nam4_Enter(sender As Object, e As EventArgs) Handles nam4.Enter
        ' Selects all of the text on entry, as nam1 does.
        nam4.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter moves focus to the fourth part's grid.
    ''' </summary>
    Private Sub nam4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles nam4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'キーコード(KeyCode)が下矢印キー(40)の場合の処理。
        If KeyCode = 40 Or KeyCode = Keys.Enter Then
            DataGridView104.Focus()
        End If
    End Sub

    Private Sub nam4_Leave(sender As Object, e As EventArgs) Handles nam4.Leave
    End Sub
    '******************************************************************************
    '                      名称5キーボード下処理
    '******************************************************************************
    Private Sub nam5_Enter(sender As Object, e As EventArgs) Handles nam5.Enter
        ' Selects all of the text on entry, as nam1 does.
        nam5.SelectAll()
    End Sub

    ''' <summary>
    ''' Down or Enter moves focus to the fifth part's grid.
    ''' </summary>
    Private Sub nam5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles nam5.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'キーコード(KeyCode)が下矢印キー(40)の場合の処理。
        If KeyCode = 40 Or KeyCode = Keys.Enter Then
            DataGridView105.Focus()
        End If
    End Sub

    Private Sub nam5_Leave(sender As Object, e As EventArgs) Handles nam5.Leave
    End Sub

    '******************************************************************************
    '                       マスター登録処理
    '******************************************************************************
    Private Sub Button_Master_Put_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Put.Click
        ' Saves the checked category, which rebuilds Data_path, and then copies Data_path over
        ' Master_Dir\mas_Bui_nam.dat.
        Dim message As String
        Dim MsgRtn As MsgBoxResult
        Dim Wrk_filename As String
        Dim Wrk_Data As String

        Wrk_filename = Master_Dir & "\mas_Bui_nam.dat"
        ' The guard looks only at the first part's grid. One row or fewer there stops the save
        ' even when the other grids hold data.
        If DataGridView101.RowCount <= 1 Then
            message = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            message = "既存の<部位ﾏｽﾀｰ>を上書きします。よろしいですか？"
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Only Yes continues. No and Cancel both leave the files as they are.
            If MsgRtn = MsgBoxResult.Yes Then
                ' Saving before the copy puts the on-screen edits into the master. With no button
                ' checked nothing is saved, but the existing Data_path is still copied.
                If RadioButton1.Checked = True Then
                    Wrk_Data = "1"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton2.Checked = True Then
                    Wrk_Data = "2"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton3.Checked = True Then
                    Wrk_Data = "3"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton4.Checked = True Then
                    Wrk_Data = "4"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton5.Checked = True Then
                    Wrk_Data = "5"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton6.Checked = True Then
                    Wrk_Data = "6"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton7.Checked = True Then
                    Wrk_Data = "7"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton8.Checked = True Then
                    Wrk_Data = "8"
                    Call Put_Master_Data(Wrk_Data)
                ElseIf RadioButton9.Checked = True Then
                    Wrk_Data = "9"
                    Call Put_Master_Data(Wrk_Data)
                End If

                ' FileCopy overwrites an existing master file.
                FileCopy((Data_path), (Wrk_filename))
            ElseIf MsgRtn = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

    End Sub
    '******************************************************************************
    '                       マスター読込処理
    '******************************************************************************
    Private Sub Button_Master_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Get.Click
        ' Replaces the working data with the master copy, splits it again and shows the checked
        ' category again.
        Dim message As String
        Dim MsgRtn As MsgBoxResult
        Dim Wrk_filename As String
        Dim Wrk_Data As Integer

        Wrk_filename = Master_Dir & "\mas_Bui_nam.dat"
        ' Dir returns an empty result when the master file is missing, so the length test stops
        ' the load.
        If Len(Dir(Wrk_filename, FileAttribute.Normal)) <= 0 Then
            message = "<部位ﾏｽﾀｰ>が見当たりません。処理中止します。"
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            message = "<部位ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
            MsgRtn = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If MsgRtn = MsgBoxResult.Yes Then
                Wrk_Data = 0
                ' The grids are cleared without being saved first, so any unsaved edits on screen
                ' are lost, as the confirmation message warns.
                Call Clr_Text(Wrk_Data)                 '画面クリア
                ' FileCopy overwrites the working data file with the master copy.
                FileCopy((Wrk_filename), (Data_path))
                ' Splitting again rewrites each category's temporary file from the master, so
                ' Get_Master_Data reads the master's rows.
                Call Data_Development()
                ' FindIndex gives the zero-based position of the first checked button, or -1 when
                ' none is checked. Adding 1 gives the code: RadioButton3 checked gives 2 and then
                ' "3". With no button checked the result is 0, which Get_Master_Data rejects,
                ' leaving the grids cleared.
                Wrk_Data = Array.FindIndex({RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6, RadioButton7, RadioButton8, RadioButton9}, Function(r) r.Checked) + 1
                Call Get_Master_Data(CStr(Wrk_Data))    '選択中の積算区分を再表示
            ElseIf MsgRtn = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

    End Sub
End Class
