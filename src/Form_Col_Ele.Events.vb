' Builds and maintains the column-element list window. On load it reads the saved list file, turns
' each member block into one fixed-width row of List_no, then fills the choice boxes from fixed
' values and from master files. On close it saves through Put_data, deletes the temporary member
' files and releases the menu lock taken at load. Connection_Data joins the per-member temporary
' files, in list order, into a new list file at Data_path_Lst, which Load sets. Every input file
' in this code is opened as file number 1, one at a time, so each must be closed before the next
' is opened.
Option Strict Off
Option Explicit On


Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナ で必要です。 "
    Public WithEvents Label44 As Label
#End Region

    '鉄骨条件

    ' 特殊母材登録用


    Private Sub Form_Ele_Col_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Me.Visible = True

        ' 鉄骨条件名セット
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        'IMEの設定(オフ)
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        'ボタンセット
        Call Menu_Rock_On()

        ' 操作ロックファイル作成
        Call Menu_Rock_File(Me.Name)

        ' Form-level path, later read by Connection_Data as the list file that the joined work
        ' file replaces.
        Data_path_Lst = Data_Dir + "\" + Col_Ele_Lst_path

        ' データを読み込む
        Dim Field_MAX As Short = 10
        Dim data(Field_MAX) As Object
        Dim Inp_Data As String = ""

        '【第３版】(S)　2015/03/03
        If Len(Dir(Data_path_Lst, vbNormal)) > 0 Then
            '【第３版】(E)　2015/03/03
            If FileLen(Data_path_Lst) > 0 Then
                ' Only lines holding one of four tags are used; a line can match more than one
                ' tag, since each check is independent and reparses into a fresh buffer.
                FileOpen(1, Data_path_Lst, OpenMode.Input)
                Dim bui As String = ""
                Dim buc As String = ""
                Dim bub As String = ""
                Dim bu_x As String = ""
                Dim bu_y As String = ""
                Do Until EOF(1)
                    Inp_Data = LineInput(1)
                    If InStr(1, Inp_Data, "部材符号", CompareMethod.Binary) <> 0 Then
                        data = New Object(Field_MAX) {}
                        Call Line_Analysis_IO(Inp_Data, data, Field_MAX)
                        ' bui, buc, bub, bu_x and bu_y are not reset between members, so a member
                        ' block without a width or depth line keeps the previous member's value.
                        bui = data(0)                                                   ' 部材符号
                    End If
                    If InStr(1, Inp_Data, "RC柱幅", CompareMethod.Binary) <> 0 Then
                        data = New Object(Field_MAX) {}
                        Call Line_Analysis_IO(Inp_Data, data, Field_MAX)
                        buc = data(2)                                                   ' 幅(clr)
                    End If
                    If InStr(1, Inp_Data, "RC柱背", CompareMethod.Binary) <> 0 Then
                        data = New Object(Field_MAX) {}
                        Call Line_Analysis_IO(Inp_Data, data, Field_MAX)
                        bub = data(2)                                                   ' 背(clr)
                    End If
                    If InStr(1, Inp_Data, "S母材", CompareMethod.Binary) <> 0 Then
                        data = New Object(Field_MAX) {}
                        Call Line_Analysis_IO(Inp_Data, data, Field_MAX)
                        bu_x = data(2)                                                  ' 断面係数　x
                        bu_y = data(4)                                                  ' 断面係数　y
                        ' A row is pushed only when the S母材 line is read, so that line must end
                        ' each member block; a member without one never reaches the list. "New"
                        ' appends without changing the selection.
                        Call List_no_Up(bui, buc, bub, bu_x, bu_y, "New")
                    End If

                Loop
                FileClose(1)
            End If
        End If

        ' 計算用データをファイル化していないもの
        Call Col_Ele_Development(Data_path_Lst)

        ''ia()	種別					0.RC/1.	      S/2.    SRC/3. CFT
        ''											（再掲：間仕切 aiの記憶位置）
        '種別
        Combo_Koz.Items.Add("RC")
        Combo_Koz.Items.Add("S")            ' 2020.04.03
        Combo_Koz.Items.Add("SRC")
        '部材種別
        Combo_Bui.Items.Add(" ")
        Combo_Bui.Items.Add("基礎柱")
        ' ダミーコンボ
        Combo_dammy.Items.Add("")
        Combo_dammy.Items.Add("数量拾う")
        Combo_dammy.Items.Add("数量拾わない")

        'RC柱頭柱脚種別
        Combo_rc_syu.Items.Add("全断面")
        Combo_rc_syu.Items.Add("柱頭･柱脚")

        ''ia(5)	S種別					0.全断面
        'S種別
        Combo_ste_syu.Items.Add("全断面")
        ''ia(23)	ﾀｲﾌﾟ					0.┣、1.┫、2.┻、3.┳、4.╋、5.	
        ' SRCタイプ
        Combo_src_typ.Items.Add("┣")
        Combo_src_typ.Items.Add("┫")
        Combo_src_typ.Items.Add("┻")
        Combo_src_typ.Items.Add("┳")
        Combo_src_typ.Items.Add("╋")
        ' Item order follows the numbering in the note above, with a blank sixth entry.
        Combo_src_typ.Items.Add("  ")
        ''ia(24)	鉄骨柱脚ﾋﾟﾝ           0.ﾋﾟﾝ、1.剛	
        Combo_Src_Bas.Items.Add("ピン")
        Combo_Src_Bas.Items.Add("剛")
        ''ia(27)	帯筋ﾀｲﾌﾟ					0.溶接閉鎖筋、1.ｽﾊﾟｲﾗﾙ筋
        ' 帯筋ﾀｲﾌﾟ
        Dim hp_tp(2) As String
        ' Index 0 is blank in each of these lists, so a cleared box and an unset value share index
        ' 0; the four boxes get identical lists.
        hp_tp(0) = ""
        hp_tp(1) = "溶接閉鎖筋"
        hp_tp(2) = "ｽﾊﾟｲﾗﾙ筋"
        '帯筋タイプ
        Dim iz As Short
        For iz = 0 To 2
            Combo_hp_tp0.Items.Add(hp_tp(iz))
            Combo_hp_tp1.Items.Add(hp_tp(iz))
            Combo_pn_tp0.Items.Add(hp_tp(iz))
            Combo_pn_tp1.Items.Add(hp_tp(iz))
        Next iz

        ''ia(42)	鉄骨柱角曲げ筋定着支圧板	0.なし、1.ﾌｯｸ定着、2.支圧板
        ''ia(59)	梁筋定着ﾀｲﾌﾟ			上0.ﾌｯｸ定着、1.ｶｺﾞ筋定着、2.機械定着、柱0.なし,4ﾌｯｸ定着、1.ｶｺﾞ筋定着、2.機械定着
        Dim kt_tp(4) As String
        kt_tp(0) = ""
        kt_tp(1) = "ﾌｯｸ定着"
        kt_tp(2) = "ｶｺﾞ筋定着"
        kt_tp(3) = "機械定着"
        ' "なし" is placed last at index 4, after the blank at 0.
        kt_tp(4) = "なし"
        '定着タイプ
        For iz = 0 To 4
            Combo_bktp.Items.Add(kt_tp(iz))
            Combo_b2ktp.Items.Add(kt_tp(iz))
            Combo_sktp.Items.Add(kt_tp(iz))
        Next iz

        ''ia(34)	柱筋継手種別			0.圧接継手、1.機械継手、2.重ね継手
        Dim hj_tp(3) As String
        hj_tp(0) = ""
        hj_tp(1) = "圧接継手"
        hj_tp(2) = "機械継手"
        hj_tp(3) = "重ね継手"
        '継手タイプ
        For iz = 0 To 3
            Combo_bjtp.Items.Add(hj_tp(iz))
            Combo_b2jtp.Items.Add(hj_tp(iz))
            Combo_sjtp.Items.Add(hj_tp(iz))
        Next iz

        ''ia(35)	柱筋端部ｳｪﾊﾞｰ種別		0.なし、1.機械定着、2.圧接定着
        Dim ut_tp(1) As String
        ut_tp(0) = ""
        ut_tp(1) = "機械定着"
        '首筋ウェーバータイプ
        For iz = 0 To 1
            Combo_bttp.Items.Add(ut_tp(iz))
            Combo_b2ttp.Items.Add(ut_tp(iz))
            Combo_sttp.Items.Add(ut_tp(iz))
        Next iz

        'デフォルト耐火被覆種別
        Combo_dh_typ.Items.Add("  ")
        Combo_dh_typ.Items.Add("×")
        Combo_dh_typ.Items.Add("＋")
        Combo_dh_typ.Text = ""

        '配筋データ名 
        Dim m_file As String = ""
        '主筋を選択
        Call Get_Barzai_master(m_file)

        ' A non-empty m_file is shown as a message, and all remaining setup is skipped: bar names,
        ' concrete and formwork masters, the master list and Get_Rc_Condition.
        If Len(m_file) > 0 Then
            ans = MessageBox.Show(m_file, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            '配筋名
            Combo_bza0.Items.Add("")        ' ま一覧 
            ' Each bar box starts with a blank item, so real names begin at index 1.
            Combo_bza1.Items.Add("")
            Combo_hp_za0.Items.Add("")
            Combo_hp_za1.Items.Add("")
            Combo_pn_za0.Items.Add("")
            Combo_pn_za1.Items.Add("")
            Combo_b2_za.Items.Add("")
            Combo_hj_za.Items.Add("")
            Combo_sn_za.Items.Add("")
            Combo_dh_za.Items.Add("")       ' 耐火

            Dim k As Integer
            ' The loop includes mas_Barzai_n, so it is a last index rather than a count. Blank
            ' names are skipped, so box indices need not match array indices.
            For k = 0 To mas_Barzai_n

                If Len(Trim(mas_Barzai_nam(k))) > 0 Then
                    Combo_bza0.Items.Add(mas_Barzai_nam(k))       ' ま一覧 
                    Combo_bza1.Items.Add(mas_Barzai_nam(k))
                    Combo_hp_za0.Items.Add(mas_Barzai_nam(k))
                    Combo_hp_za1.Items.Add(mas_Barzai_nam(k))
                    Combo_pn_za0.Items.Add(mas_Barzai_nam(k))
                    Combo_pn_za1.Items.Add(mas_Barzai_nam(k))
                    Combo_b2_za.Items.Add(mas_Barzai_nam(k))
                    Combo_hj_za.Items.Add(mas_Barzai_nam(k))
                    Combo_sn_za.Items.Add(mas_Barzai_nam(k))
                    Combo_dh_za.Items.Add(mas_Barzai_nam(k))  ' 耐火
                End If
            Next k

            ' コンクリート種類一覧を読み込む
            m_file = ""
            ' The array always has at least one slot, even when the file is absent or empty.
            mas_con_n = 0
            ReDim mas_con_nam(mas_con_n)

            m_file = Data_Dir & "\mas_Concrete.dat"

            If Len(Dir(m_file)) > 0 Then
                If FileLen(m_file) > 0 Then

                    FileOpen(1, m_file, OpenMode.Input)

                    ' Two passes: count non-blank lines, then turn the count into a last index.
                    ' Three lines give mas_con_n = 2 and an array of 3; no lines leave 0 and one
                    ' empty slot.
                    Do While Not EOF(1)
                        Inp_Data = LineInput(1)
                        If Len(Trim(Inp_Data)) > 0 Then
                            mas_con_n += 1
                        End If
                    Loop
                    If mas_con_n > 0 Then
                        mas_con_n = mas_con_n - 1
                    End If
                    ReDim mas_con_nam(mas_con_n)

                    Dim khh As Integer = 0
                    ' Rewinds file 1 to its first byte for the second pass, so the same non-blank
                    ' lines fill slots 0 to mas_con_n in order.
                    Seek(1, 1)

                    Do Until EOF(1)
                        Inp_Data = LineInput(1)
                        If Len(Trim(Inp_Data)) > 0 Then
                            ' Lines are stored as read, untrimmed.
                            mas_con_nam(khh) = Inp_Data
                            khh = khh + 1
                        End If
                    Loop
                    FileClose(1)
                End If
            End If

            ' 片割り付けマスターを読み込む
            mas_wak_n = 0
            ' Same two-pass count-and-fill pattern as the concrete master, for the formwork names.
            ReDim mas_wak_nam(mas_wak_n)

            m_file = Data_Dir & "\mas_Katawaku.dat"

            If Len(Dir(m_file)) > 0 Then
                If FileLen(m_file) > 0 Then

                    FileOpen(1, m_file, OpenMode.Input)

                    Do While Not EOF(1)
                        Inp_Data = LineInput(1)
                        If Len(Trim(Inp_Data)) > 0 Then
                            mas_wak_n += 1
                        End If
                    Loop
                    If mas_wak_n > 0 Then
                        mas_wak_n = mas_wak_n - 1
                    End If
                    ReDim mas_wak_nam(mas_wak_n)

                    Dim khh As Integer = 0
                    Seek(1, 1)

                    Do Until EOF(1)
                        Inp_Data = LineInput(1)
                        If Len(Trim(Inp_Data)) > 0 Then
                            mas_wak_nam(khh) = Inp_Data
                            khh = khh + 1
                        End If
                    Loop
                    FileClose(1)
                End If
            End If

            '主筋ﾏｽﾀｰ名の表示 
            Dim mas_frm As String = ""
            Call Set_SKutai_master(mas_frm)

            ' Cleared first so the box holds only entries 0 through mas_koz_n, inclusive.
            Combo_master.Items.Clear()

            Dim i As Short
            For i = 0 To mas_koz_n
                Combo_master.Items.Add(mas_koz_name(i))     '主筋マスターリスト 
            Next i

            '終了時の座標をセットする
            Call Get_Rc_Condition()

        End If

    End Sub

    ''' <summary>
    ''' Put_data runs before the temporary files are deleted and before the lock is released.
    ''' </summary>
    Private Sub Form_Ele_Col_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        Dim msg As Object = 0
        Dim Dir_file As String

        Call Put_data(msg)

        ' 一時フォルダ内のファイルを消す
        Dir_file = Data_Dir & "\Temp\Col_Ele_*.tmp"
        ' Kill with a wildcard raises an error when nothing matches, so Dir checks for at least
        ' one file first.
        If Len(Dir(Dir_file)) > 0 Then
            Kill(Dir_file)
        End If

        ' Releases the lock set by Menu_Rock_On and Menu_Rock_File during load.
        Call Menu_Rock_Off()

    End Sub

    Private Sub Connection_Data()

        Dim filenameRd As String
        Dim filenameWt As String
        Dim Inp_Data As String = ""
        Dim i As Integer
        Dim j As Integer

        ' インプットデータ
        filenameWt = Data_Dir & "\Temp\Col_Ele_Work.tmp"

        ' 作業ファイルを作成
        FileOpen(11, filenameWt, OpenMode.Output)

        ' リストの符号ごとの一時ファイルを連結する

        For i = 0 To List_no.Items.Count - 1

            Dim bui_no, bui_tg As String

            ' The first 10 characters are the fixed-width code that List_no_Up writes;
            ' Set_Ident_Code turns it into the tag in the temporary file name.
            bui_no = Microsoft.VisualBasic.Left(List_no.Items(i), 10)

            If Len(Trim(bui_no)) > 0 Then

                bui_tg = Set_Ident_Code(bui_no)

                filenameRd = Data_Dir & "\Temp\Col_Ele_" & bui_tg & ".tmp"

                If Len(Dir(filenameRd)) > 0 Then
                    If FileLen(filenameRd) > 0 Then
                        FileOpen(1, filenameRd, OpenMode.Input)

                        Do While Not EOF(1)

                            ' 読み込み
                            Inp_Data = LineInput(1)

                            ' Blank lines are dropped, so the joined file holds only non-blank
                            ' lines, grouped by member in list order.
                            If Len(Trim(Inp_Data)) > 0 Then
                                PrintLine(11, Inp_Data)
                            End If
                            j = j + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If

        Next i

        ' The work file must be closed before it can be renamed.
        FileClose(11)

        If Len(Dir(filenameWt)) > 0 Then
            ' The list file is replaced when the joined result has content or the list is empty. If
            ' the list has codes but every member file is empty or absent, the existing list file is
            ' kept.
            If FileLen(filenameWt) > 0 Or List_no.Items.Count = 0 Then
                ' Rename fails when the destination already exists, so the old list file is
                ' deleted first.
                If Len(Dir(Data_path_Lst)) > 0 Then
                    Kill(Data_path_Lst)
                End If
                Rename(filenameWt, Data_path_Lst)
            End If
        End If

    End Sub

    '  リスト更新 [fu = 符号, b0=幅, d0=背, hx=断面係数x, hy=断面係数y ]
    Private Sub List_no_Up(ByRef fu As String, ByRef b0 As String, ByRef d0 As String,
        ByRef hx As String, ByRef hy As String, ByRef In_mod As String)

        Dim i As Integer
        Dim w_fu As String

        ' A blank code leaves the list unchanged, including the selection and the text boxes.
        If Len(Trim(fu)) <= 0 Then Return

        Dim moji As String          ' 符号
        Dim bar_su As String        ' 幅
        Dim bar_kei As String       ' 背
        Dim bar_x As String         ' 断面係数(Zx)
        Dim bar_y As String         ' 断面係数(Zy)

        ' Fixed widths give the row layout: code 10, width 4, depth 4, each section modulus 14.
        ' Both this method and Connection_Data read the code back as the first 10 characters.
        moji = FixStr(fu, 10)
        bar_su = FixStr(b0, 4)
        bar_kei = FixStr(d0, 4)
        bar_x = FixStr(hx, 14)
        bar_y = FixStr(hy, 14)

        For i = 0 To List_no.Items.Count - 1

            ' Blank rows are skipped, so the inner check below always takes its first branch.
            If Len(Trim(List_no.Items(i))) > 0 Then     ' 2015.4.9

                If Len(Trim(List_no.Items(i))) > 0 Then

                    w_fu = Microsoft.VisualBasic.Left(List_no.Items(i), 10)
                Else

                    w_fu = List_no.Items(i)
                End If

                ' The row matched is the one whose first 10 characters equal fu.
                If Trim(w_fu) = Trim(fu) Then
                    '同じ場所が存在する場合

                    If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then

                        ' With both width and depth blank, two spaces replace "x ", so the columns
                        ' stay at the same offsets as in rows that have sizes.
                        List_no.Items(i) = moji & " " & bar_su & "  " & bar_kei & " " & bar_x & " " & bar_y

                    Else

                        List_no.Items(i) = moji & " " & bar_su & "x " & bar_kei & " " & bar_x & " " & bar_y

                    End If

                    ' 移動
                    List_no.SelectedIndex = i
                    ' An existing row with the same code is overwritten and selected, so this
                    ' method never adds a second row for a code.
                    Exit Sub

                End If
            End If

        Next i

        ' 移動
        Call Clr_Text(0)

        ' Clr_Text(0) runs only when a new row is about to be added. Other modes select the new
        ' row, using the index that Items.Add returns.
        If In_mod = "New" Then

            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then

                List_no.Items.Add(moji & " " & bar_su & "  " & bar_kei & " " & bar_x & " " & bar_y)   '追加  
            Else
                List_no.Items.Add(moji & " " & bar_su & "x " & bar_kei & " " & bar_x & " " & bar_y)   '追加  

            End If
        Else

            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then

                List_no.SelectedIndex = List_no.Items.Add(moji & " " & bar_su & "  " & bar_kei &
                " " & bar_x & " " & bar_y)   '追加  
            Else

                List_no.SelectedIndex = List_no.Items.Add(moji & " " & bar_su & "x " & bar_kei &
                " " & bar_x & " " & bar_y)   '追加  
            End If
        End If

    End Sub

End Class
