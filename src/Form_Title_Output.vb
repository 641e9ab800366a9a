''' <summary>
''' Edits the heading block for one section of a calculation report: a title, four section headings,
''' two reference-page fields and a policy note (hou0). On load it reads one key line from
''' Output_Title.tmp in Data_Dir. A Select Case maps that key to a per-section .dat file and default
''' headings, and any non-blank values saved in that file then override the defaults. On close all
''' eight fields are written back to the same file as key, Ele_k, value lines, so the next load
''' shows the edits. Menu_Rock_On at load and Menu_Rock_Off at close bracket the form's lifetime,
''' and every text box shares one keyboard pattern for moving between fields.
''' </summary>
Public Class Form_Title_Output

    ''' <summary>
    ''' Set only in Load from the key; stays empty when the key matches no case, and then Load reads
    ''' nothing and FormClosed writes nothing.
    ''' </summary>
    Dim Data_path As String = ""

    Private Sub Form_Output_Title_Load(eventSender As Object, eventArgs As EventArgs) Handles Me.Load
        Dim Data As String = ""
        ' Only the first line of this file is used, as the key for the Select Case below; if the
        ' file is missing or empty, Data stays empty and no case matches.
        Dim Tmp_path As String = Data_Dir + "\Output_Title.tmp"

        Call Menu_Rock_On()

        ' Dir returns an empty string for a missing file, and the FileLen check skips a
        ' zero-length file, where LineInput would fail at end of file.
        If Len(Dir(Tmp_path)) > 0 Then
            If FileLen(Tmp_path) > 0 Then
                ' File number 11 is closed again before anything else runs, so FormClosed can
                ' reuse the same number for writing.
                FileOpen(11, Tmp_path, OpenMode.Input)
                Data = LineInput(11) ''テキストデーター読込み
                FileClose(11)
            End If
        End If

        ' Clear every field first, because each case below fills only some of them and the rest
        ' must start empty.
        Title.Text = ""
        Sec0.Text = ""
        Sec1.Text = ""
        Sec2.Text = ""
        Sec3.Text = ""
        Pag0.Text = ""
        Pag1.Text = ""
        hou0.Text = ""

        ' The key picks both the .dat path and the defaults; for example "Form_Kui_Sentei" selects
        ' Kui_Sen_Tit.dat with Sec1 "§５－６. 基礎設計", Sec2 "(1) 設計用軸力" and Sec3 "(2) 支持力検討", and
        ' leaves Title's other neighbours blank.
        Select Case Data
            Case "Form_IkkanMesseji-重要"
                Data_path = Data_Dir + "\Mes_Jyuu_Tit.dat"
                Title.Text = "一貫ﾒｯｾｰｼﾞｺﾒﾝﾄ（重要ﾒｯｾｰｼﾞ）"
                Sec1.Text = "【 １７．プログラムの使用状況（一貫計算メッセージのコメント） 】"
                Sec2.Text = "3.2.1.重要メッセージのコメント"
            Case "Form_IkkanMesseji-警告"
                Data_path = Data_Dir + "\Mes_keik_Tit.dat"
                Title.Text = "一貫ﾒｯｾｰｼﾞｺﾒﾝﾄ（警告ﾒｯｾｰｼﾞ）"
                Sec2.Text = "3.2.2.警告メッセージのコメント"
            Case "Form_IkkanMesseji-注意"
                Data_path = Data_Dir + "\Mes_Cyuu_Tit.dat"
                Title.Text = "一貫ﾒｯｾｰｼﾞｺﾒﾝﾄ（注意ﾒｯｾｰｼﾞ）"
                Sec2.Text = "3.2.3.注意メッセージのコメント"
            Case "Form_KajyuuBunpu"
                Data_path = Data_Dir + "\Kaj_Bun_Tit.dat"
                Title.Text = "荷重分布図"
                Sec2.Text = "７．荷重分布図"
            Case "Form_Masiuchi_Col" '柱増し打（土間）剛性考慮
                Data_path = Data_Dir + "\Mas_Col_Tit.dat"
                Title.Text = "柱増打剛性考慮"
                Sec1.Text = "§３－３. 柱・梁増打（土間）剛性考慮"
                Sec2.Text = "１）柱増打剛性考慮"
                hou0.Text = "※柱剛域長も増打分考慮する。"
            Case "Form_Masiuchi_Gir" '梁増し打（土間）剛性考慮
                Data_path = Data_Dir + "\Mas_Gir_Tit.dat"
                Title.Text = "梁増打剛性考慮"
                Sec2.Text = "２）梁増打（土間）剛性考慮"
                hou0.Text = "※柱剛域長も増打分考慮する。"

            Case "Form_Gouiki_Col" '柱剛域長考慮
                Data_path = Data_Dir + "\Gouiki_Col_Tit.dat"
                Title.Text = "柱剛域長考慮"
                Sec1.Text = "§３-４．剛域長考慮"
                Sec2.Text = "１）柱剛域長考慮"
                hou0.Text = "※梁増打ち、垂・腰壁等の剛域長を考慮する。"
            Case "Form_Gouiki_Gir" '梁剛域長考慮
                Data_path = Data_Dir + "\Gou_Col_Tit.dat"
                Title.Text = "梁剛域長考慮"
                Sec2.Text = "２）梁剛域長考慮"
                hou0.Text = "※柱増打ち、袖壁等の剛域長を考慮する。"

            Case "Form_Col_Tousi" '柱・梁通し筋検討
                Data_path = Data_Dir + "\Col_Tou_Tit.dat"
                Title.Text = "柱・梁通し筋検討"
                Sec1.Text = "§４－１. 柱・梁通し筋検討"
                hou0.Text = "※各層の使用コンクリート・鉄筋径により必要柱背を検討する。"

            Case "Form_Gir_Fucyaku" '大梁付着検討
                Data_path = Data_Dir + "\Gir_Fuc_Tit.dat"
                Title.Text = "大梁付着（ｶｯﾄｵﾌ筋）検討"
                Sec1.Text = "§４－２.大梁付着（カットオフ）の検討"
            Case "Form_Gir_Kantuu" '大梁貫通孔補強検討
                Data_path = Data_Dir + "\Gir_Kan_Tit.dat"
                Title.Text = "梁貫通孔補強検討"
                Sec1.Text = "§４－１. 梁貫通孔補強検討"

            Case "Form_Kui_Sentei" '杭基礎の選定
                Data_path = Data_Dir + "\Kui_Sen_Tit.dat"
                Title.Text = "杭基礎の選定"
                Sec1.Text = "§５－６. 基礎設計"
                Sec2.Text = "(1) 設計用軸力"
                Sec3.Text = "(2) 支持力検討"
            Case "Form_Kui_Foundation" '杭基礎設計
                Data_path = Data_Dir + "\Kui_San_Tit.dat"
                Title.Text = "杭基礎の断面算定"
                Sec1.Text = ""
                Sec2.Text = "(2) 基礎算定"
                Sec3.Text = ""
            Case "Form_Chitairyoku" '地耐力θ=0,底版1面
                Data_path = Data_Dir + "\Chi_Tai_Tit.dat"
                Title.Text = "有効地耐力の算定"
                Sec1.Text = "§３－１.有効地耐力の算定"
                Sec2.Text = ""
                Sec3.Text = ""
                hou0.Text = "ボーリング調査より、貫入深さ***ｍから***ｍまでのＮ値を平均し、建築基礎構造設計指針:日本建築学会式より地盤の許容応力度を算定する。"
            Case "Form_ChitairyokuSws" 'スゥエーデン方式
                Data_path = Data_Dir + "\Chi_TaiSws_Tit.dat"
                Title.Text = "有効地耐力の算定(ｽｳｪｰﾃﾞﾝ方式)"
                Sec1.Text = "§３－１.有効地耐力の算定"
                Sec2.Text = ""
                Sec3.Text = ""
                hou0.Text = "ｽｳｪｰﾃﾞﾝ式ｻｳﾝﾃﾞｨﾝｸﾞ試験より、平13国交告1113第2(3)項により地盤の許容応力度を算定"
            Case "Form_Dok_Sentei" '独立基礎選定
                Data_path = Data_Dir + "\Dok_Sen_Tit.dat"
                Title.Text = "独立基礎の選定"
                Sec1.Text = "§５－６. 基礎設計"
                Sec2.Text = "(1) 設計用軸力"
                Sec3.Text = "(2) 接地圧検討"
        End Select

        ' Saved values are applied after the defaults, so they win; a saved value that is blank or
        ' only spaces is skipped, so a field the user cleared comes back with its default on the
        ' next load.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(101, Data_path, OpenMode.Input)
                ' Item holds indexes 0 to 5, but only Item(0), the key, and Item(1), the value,
                ' are read here after Line_Analysis_IO fills it from the line.
                Dim num As Short = 5
                Dim Item(num) As Object
                Do Until EOF(101)
                    Data = LineInput(101)
                    ' ReDim without Preserve resets Item for each line, so a short line cannot
                    ' pick up Item(1) from the line before it.
                    ReDim Item(num)
                    Call Line_Analysis_IO(Data, Item, num)
                    ' These keys must match exactly the labels written in FormClosed; a line with
                    ' any other key is ignored.
                    Select Case CStr(Item(0))
                        Case "計算書区分"
                            If Len(Trim(Item(1))) > 0 Then Title.Text = Item(1)
                        Case "セクション タイトル"
                            If Len(Trim(Item(1))) > 0 Then Sec0.Text = Item(1)
                        Case "サブセクション タイトル"
                            If Len(Trim(Item(1))) > 0 Then Sec1.Text = Item(1)
                        Case "サブサブセクション タイトル"
                            If Len(Trim(Item(1))) > 0 Then Sec2.Text = Item(1)
                        Case "サブサブセクション タイトル2"
                            If Len(Trim(Item(1))) > 0 Then Sec3.Text = Item(1)
                        Case "参照ページ"
                            If Len(Trim(Item(1))) > 0 Then Pag0.Text = Item(1)
                        Case "一貫参照ページ"
                            If Len(Trim(Item(1))) > 0 Then Pag1.Text = Item(1)
                        Case "方針0"
                            If Len(Trim(Item(1))) > 0 Then hou0.Text = Item(1)
                    End Select
                Loop
                FileClose(101)
            End If
        End If

    End Sub

    Private Sub Form_Title_Output_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'ファイルへ出力
        If Len(Trim(Data_path)) > 0 Then
            ' OpenMode.Output truncates the file, so all eight lines are rewritten in fixed order
            ' on every close, whether or not anything changed, and empty fields are saved with an
            ' empty value.
            FileOpen(11, Data_path, OpenMode.Output)

            Dim Data As String = ""
            Data = "計算書区分" + Ele_k + Title.Text
            PrintLine(11, Data)
            Data = "セクション タイトル" + Ele_k + Sec0.Text
            PrintLine(11, Data)
            Data = "サブセクション タイトル" + Ele_k + Sec1.Text
            PrintLine(11, Data)
            Data = "サブサブセクション タイトル" + Ele_k + Sec2.Text
            PrintLine(11, Data)
            Data = "サブサブセクション タイトル2" + Ele_k + Sec3.Text
            PrintLine(11, Data)
            Data = "参照ページ" + Ele_k + Pag0.Text
            PrintLine(11, Data)
            Data = "一貫参照ページ" + Ele_k + Pag1.Text
            PrintLine(11, Data)
            Data = "方針0" + Ele_k + hou0.Text
            PrintLine(11, Data)

            FileClose(11)
        End If
        ' Runs even when Data_path is empty, so it always pairs with the Menu_Rock_On call made in
        ' Load.
        Call Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets typing replace the whole heading instead of inserting into it.
    ''' </summary>
    Private Sub Sec0_Enter(sender As Object, e As EventArgs) Handles Sec0.Enter
        Sec0.SelectAll()
    End Sub
    ''' <summary>
    ''' Sec0 is the first field, so only Down or Enter moves on, to Sec1; there is no Up or Left
    ''' handling, and focus does not wrap back to hou0.
    ''' </summary>
    Private Sub Sec0_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Sec0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits into the low digits: Shift gives 1,
        ' Control 2 and Alt 4, and Shift+Control gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        ' Pressing End calls Close, which raises FormClosed and saves every field, so End acts as
        ' save-and-exit from any box.
        If KeyCode = System.Windows.Forms.Keys.Down Or
            KeyCode = System.Windows.Forms.Keys.Enter Then Sec1.Focus()
    End Sub
    Private Sub Sec0_Leave(sender As Object, e As EventArgs) Handles Sec0.Leave

    End Sub

    Private Sub Sec1_Enter(sender As Object, e As EventArgs) Handles Sec1.Enter
        Sec1.SelectAll()
    End Sub
    ''' <summary>
    ''' Up always goes back to Sec0, and Left goes back only when the caret sits at position 0; with
    ''' the caret at 3, Left just moves it within the text.
    ''' </summary>
    Private Sub Sec1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Sec1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Sec0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then Sec2.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Sec1.SelectionStart = 0 Then Sec0.Focus()
        End If
    End Sub
    Private Sub Sec1_Leave(sender As Object, e As EventArgs) Handles Sec1.Leave

    End Sub

    Private Sub Sec2_Enter(sender As Object, e As EventArgs) Handles Sec2.Enter
        Sec2.SelectAll()
    End Sub
    ''' <summary>
    ''' Same pattern as Sec1: Down or Enter moves to Sec3, while Up, or Left at the start of the
    ''' text, returns to Sec1.
    ''' </summary>
    Private Sub Sec2_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Sec2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Sec1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then Sec3.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Sec2.SelectionStart = 0 Then Sec1.Focus()
        End If
    End Sub
    Private Sub Sec2_Leave(sender As Object, e As EventArgs) Handles Sec2.Leave

    End Sub

    Private Sub Sec3_Enter(sender As Object, e As EventArgs) Handles Sec3.Enter
        Sec3.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter here leaves the heading fields for the first page field, Pag0.
    ''' </summary>
    Private Sub Sec3_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Sec3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Sec2.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then Pag0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Sec3.SelectionStart = 0 Then Sec2.Focus()
        End If
    End Sub
    Private Sub Sec3_Leave(sender As Object, e As EventArgs) Handles Sec3.Leave

    End Sub

    Private Sub Pag0_Enter(sender As Object, e As EventArgs) Handles Pag0.Enter
        Pag0.SelectAll()
    End Sub
    ''' <summary>
    ''' Pag0 sits between the last heading and Pag1, so Up and Left at position 0 go back to Sec3.
    ''' </summary>
    Private Sub Pag0_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Pag0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Sec3.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then Pag1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Pag0.SelectionStart = 0 Then Sec3.Focus()
        End If
    End Sub
    Private Sub Pag0_Leave(sender As Object, e As EventArgs) Handles Pag0.Leave

    End Sub

    Private Sub Pag1_Enter(sender As Object, e As EventArgs) Handles Pag1.Enter
        Pag1.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter moves on to the policy note hou0, the last field in the order.
    ''' </summary>
    Private Sub Pag1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Pag1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Pag0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then hou0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Pag1.SelectionStart = 0 Then Pag0.Focus()
        End If
    End Sub
    Private Sub Pag1_Leave(sender As Object, e As EventArgs) Handles Pag1.Leave

    End Sub

    ''' <summary>
    ''' hou0 may hold a long default sentence, and selecting it all lets one keystroke replace it.
    ''' </summary>
    Private Sub hou0_Enter(sender As Object, e As EventArgs) Handles hou0.Enter
        hou0.SelectAll()
    End Sub
    ''' <summary>
    ''' hou0 is the last field: Down or Enter wraps focus to Sec0, making a loop through all fields
    ''' except Title, which none of these handlers ever focus.
    ''' </summary>
    Private Sub hou0_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles hou0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        '入力 項目移動キー、エンターキー時
        If KeyCode = System.Windows.Forms.Keys.End Then : Close() : End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Pag1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down _
            Or KeyCode = System.Windows.Forms.Keys.Enter Then Sec0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hou0.SelectionStart = 0 Then Pag1.Focus()
        End If
    End Sub
    Private Sub hou0_Leave(sender As Object, e As EventArgs) Handles hou0.Leave

    End Sub

End Class
