' Handles this form's load and close. Loading applies the menu restrictions first, then reads the
' element list file to build the component list, then fills four parallel srt_ arrays from
' Srt_Ele_Lst.dat, loads further data and fills the combo boxes. Closing saves through Put_data,
' deletes the form's temporary files and lifts the menu restriction set at load. Menu_Rock_On and
' Menu_Rock_Off bracket the form's lifetime.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents sde_ul As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents sde_dl As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label

    ''===================================================================================
    Private Sub Form_Wal_Ele_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Data is saved before the temporary files are removed.
        Call Put_data()
        Dim Ptn As String = Data_Dir & "\Temp\Wal_Ele_*.tmp"
        ' Kill raises an error when nothing matches the wildcard, so Dir checks first; one Kill
        ' removes every matching file.
        If Len(Dir(Ptn)) > 0 Then Kill(Ptn)
        ' Undoes the Menu_Rock_On call made in Load.
        Call Menu_Rock_Off()
    End Sub
    ''===================================================================================
    Private Sub Form_Wal_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True


        ''表題
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        ''半角
        Me.ImeMode = Windows.Forms.ImeMode.Off

        ''モード選択
        Call Menu_Rock_On() '' ''メニュー使用制限(ローディングエレメントで最初にやらないとイベントが・・・)

        ''モード設定ファイル読込
        Call Menu_Rock_File(Me.Name)    ''引数:フォーム名 '' ''メニュー制限(ローディングエレメントで最初にやらないとイベントが・・・)

        '-----------------------------------------------------------------------------------
        ''フォーマット
        Call Set_DataGrid_Format()
        '-----------------------------------------------------------------------------------

        ''パスを設定
        Data_path = Data_Dir & "\" & Wal_Ele_Lst_path

        '------------------------------------------
        '' ''データ入力
        Dim Buf As String = ""
        ' Strline(siz) gives 21 slots, indices 0 to 20, and is re-dimensioned empty before each
        ' parse.
        Dim siz As Short = 20
        Dim Strline(siz) As Object
        '' ''
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then ''0バイト以上
                FileOpen(1, Data_path, OpenMode.Input)
                Dim Buf_kom As String = ""
                Dim Buf_Wal As String = ""
                Dim Buf_Hei As String = ""
                Do Until EOF(1)
                    '' ''ラインカウント
                    Buf = LineInput(1)
                    ' A 部材符号 line sets the current member code. Each later 壁板 line is registered
                    ' under the most recent code. A 壁板 line before any code passes an empty code.
                    ' A line containing both words runs both branches, code first.
                    If InStr(1, Buf, "部材符号") <> 0 Then
                        ''入力フォーマットを読み込みモードに置き換え、データを配列にセット
                        ReDim Strline(siz)
                        Call Line_Analysis_IO(Buf, Strline, siz)
                        Buf_kom = Strline(0)
                    End If

                    If InStr(1, Buf, "壁板") <> 0 Then
                        ''入力フォーマットを読み込みモードに置き換え、データを配列にセット
                        ReDim Strline(siz)
                        Call Line_Analysis_IO(Buf, Strline, siz)
                        ' Fields 2 and 3 of a 壁板 line are taken as the wall and height values.
                        Buf_Wal = Strline(2)
                        Buf_Hei = Strline(3)
                        Call List_no_Up(Buf_kom, Buf_Wal, Buf_Hei, "New") '' ''成分用リスト作成
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' Runs after the component list has been built from the whole file.
        Call Wal_Ele_Development(Data_path)

        '' ''部材符号に連動する　列を取得するため　鉄筋比を取得
        Call Get_Wpl_Lst_Count() '  ''先に

        '------------------------------------------


        '' ''計算結果【部材符号一覧Srt_Ele_Lst.dat】をすべて読み込む
        srt_n = 0
        ' The arrays are reset to one element so they exist even when the file is missing or
        ' empty.
        ReDim srt_kom(srt_n)
        ReDim srt_wpl(srt_n)    ''配筋NO
        ReDim srt_ich(srt_n)    ''位置
        ReDim srt_www(srt_n)    ''壁NO

        Dim MyPath As String
        MyPath = Data_Dir & "\Srt_Ele_Lst.dat"
        If Len(Dir(MyPath)) > 0 Then
            If FileLen(MyPath) > 0 Then ''0バイト以上
                FileOpen(1, MyPath, OpenMode.Input)
                Do Until EOF(1)
                    '' ''ラインカウント
                    Buf = LineInput(1)
                    ' The first pass counts non-blank lines. For example, 5 non-blank lines give
                    ' srt_n 4, so each array holds 5 elements, indices 0 to 4.
                    If Len(Trim(Buf)) > 0 Then
                        srt_n += 1
                    End If
                Loop
                If srt_n > 0 Then srt_n -= 1  '' ''部材数　return 0
                ReDim srt_kom(srt_n)
                ReDim srt_wpl(srt_n)    ''配筋NO
                ReDim srt_ich(srt_n)    ''位置
                ReDim srt_www(srt_n)    ''壁NO
                Dim i As Integer = 0
                ' Rewinds to the start of the file for the second pass.
                Seek(1, 1)
                Do Until EOF(1)
                    Buf = LineInput(1)
                    ReDim Strline(siz)
                    Call Line_Analysis_IO(Buf, Strline, siz)
                    ' Filling tests the trimmed first field, not the whole line, so a non-blank
                    ' line with an empty first field leaves a trailing slot unfilled.
                    If Len(Trim(Strline(0))) > 0 Then
                        srt_kom(i) = Strline(0) '  ''部材符号
                        srt_wpl(i) = Strline(1) ' ''配筋符号
                        srt_ich(i) = Strline(2) ' ''位置
                        srt_www(i) = Strline(3) ' ''壁No
                        i += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If

        Call Get_Tategu_Data("")
        Call Get_rc_vol_XY()

        DataGrid_Col_max_n = Math.Max(Grid_Opn_Col_n, Grid_Opn_Col_n)

        '' ''コンボボックスの登録
        With Combo_Typ
            ' The leading empty entry lets a row show no selection; Combo_rensou and
            ' Combo_kai_tate use a single space for this instead.
            .Items.Add("") : .Items.Add("全面壁") : .Items.Add("袖壁") : .Items.Add("垂腰壁") : .Items.Add("独立壁")
        End With
        With Combo_futa
            .Items.Add("") : .Items.Add("拾う") : .Items.Add("拾わない")
        End With
        With Combo_rensou
            .Items.Add(" ") : .Items.Add("最下層") : .Items.Add("中間層") : .Items.Add("最上層")
        End With
        With Combo_kai_tate
            .Items.Add(" ") : .Items.Add("壁高さ+定着")
        End With
    End Sub

End Class
