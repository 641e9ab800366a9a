' Fills the List_mas list box with pick-list entries and refreshes the column and girder labels
' when their code text boxes change. Set_List_master chooses its source from master_nam, and for
' names containing "手計算" also from the current column of DataGridView101. It reads shared arrays
' whose upper indices are kept in separate counters such as else_n and Gir_n, all filled
' elsewhere. Set_Col_data must call Col_Ele_Get first, because that call fills the Col_Ste_*
' values it then reads, and Calc_Koz_Section then supplies the section sizes stored in the shared
' Col_* fields. Each girder handler calls Gir_Ele_Get and then shows Gir_Ste_koz(1).
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    Private Sub Set_List_master()
        Dim i As Short = 0, iend As Integer = 99
        Dim koz_id As String = ""
        ' Sorting is off so items keep the order they are added in: "なし" stays first and the fixed
        ' weld codes keep their listed order.
        List_mas.Sorted = False
        List_mas.Items.Clear()

        ' A blank or all-space master_nam leaves the list empty, and the hand-calculation part
        ' below is skipped as well.
        If Len(Trim(master_nam)) <= 0 Then Exit Sub

        ' Every loop runs from 0 to its counter inclusive, so each counter is a last index, not a
        ' count; entries with blank names are skipped.
        Select Case master_nam
            Case "錆止柱", "錆止梁"
                List_mas.Items.Add("なし")
                For i = 0 To else_n
                    If Len(Trim(else_nam(i))) > 0 Then
                        ' An entry is offered when "防錆" appears anywhere in its attribute text
                        ' (InStr returns a nonzero position); the list shows the entry's name, not
                        ' the attribute.
                        If InStr(1, else_zok(i), "防錆") <> 0 Then
                            List_mas.Items.Add(else_nam(i))
                        End If
                    End If
                Next
            Case "被覆柱", "被覆梁", "被覆天端"
                List_mas.Items.Add("なし")
                For i = 0 To else_n
                    If Len(Trim(else_nam(i))) > 0 Then
                        If InStr(1, else_zok(i), "被覆") <> 0 Then
                            List_mas.Items.Add(else_nam(i))
                        End If
                    End If
                Next
            Case "めっき柱", "めっき梁"
                List_mas.Items.Add("なし")
                For i = 0 To else_n
                    If Len(Trim(else_nam(i))) > 0 Then
                        ' Upper-casing and widening and then converting to hiragana lets katakana,
                        ' half-width or full-width spellings of the plating attribute match "めっき".
                        If InStr(1, StrConv(StrConv(else_zok(i), vbUpperCase Or vbWide), vbHiragana), "めっき") <> 0 Then
                            List_mas.Items.Add(else_nam(i))
                        End If
                    End If
                Next
            Case "ﾌﾞﾗｹｯﾄ梁", "直交梁i端", "直交梁j端"
                Dim strf, strk As String
                For i = 0 To Gir_n
                    If Len(Trim(Gir_fu(i))) > 0 Then
                        ' FixStr gets width 10 for the symbol and width 20 for the steel text, and
                        ' the two results are joined into a single list item.
                        strf = FixStr(Trim(Gir_fu(i)), 10)
                        strk = FixStr(Trim(Gir_ste(i)), 20)
                        List_mas.Items.Add(strf & strk)
                    End If
                Next
            Case "区分柱符号"
                Dim strf, strk As String
                For i = 0 To Col_n
                    If Len(Trim(Col_fu(i))) > 0 Then
                        strf = FixStr(Trim(Col_fu(i)), 10)
                        ' The Y-direction section is used when it is present; the X-direction one
                        ' is used only when Y is blank.
                        If Len(Trim(Col_ste_y(i))) > 0 Then
                            strk = FixStr(Trim(Col_ste_y(i)), 20)
                        Else
                            strk = FixStr(Trim(Col_ste_x(i)), 20)
                        End If
                        List_mas.Items.Add(strf & strk)
                    End If
                Next
            Case "BPL"
                For i = 0 To bplList_n
                    If Len(Trim(bplList_nam(i))) > 0 Then List_mas.Items.Add(bplList_nam(i))
                Next
            Case "層名1", "層名2"
                For i = 0 To rc_vol_Z_n
                    If Len(Trim(rc_vol_Z_snm(i))) > 0 Then List_mas.Items.Add(rc_vol_Z_snm(i))
                Next
            Case "工事区分"
                For i = 0 To mas_Koj_kbn_n
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                            List_mas.Items.Add(mas_Koj_kbn_nam(i))
                        End If
                    End If
                Next
            Case "ﾊﾟﾈﾙ材種"
                For i = 0 To Steel_Zai_n
                    If Len(Trim(Steel_Zai_nam(i))) > 0 Then
                        List_mas.Items.Add(Steel_Zai_nam(i))
                    End If
                Next
            Case "継手" ' 2016/03/25 add
                For i = 0 To jntList_n
                    If Len(Trim(jntList_nam(i))) > 0 Then List_mas.Items.Add(jntList_nam(i))
                Next

            Case "仕口i端", "仕口j端" ' 2016/05/12 add
                For i = 0 To sigList_n
                    If Len(Trim(sigList_nam(i))) > 0 Then List_mas.Items.Add(sigList_nam(i))
                Next
            ' These weld codes are fixed values; they do not come from master data.
            Case "溶接"
                List_mas.Items.Add("HB1")
                List_mas.Items.Add("AB1")
                List_mas.Items.Add("HB2")
                List_mas.Items.Add("AB2")
                List_mas.Items.Add("HT1")
                List_mas.Items.Add("AT1")
                List_mas.Items.Add("HT2")
                List_mas.Items.Add("AT2")
                List_mas.Items.Add("HL1")
                List_mas.Items.Add("AL1")
                List_mas.Items.Add("HL2")
                List_mas.Items.Add("AL2")
                List_mas.Items.Add("F2")
                List_mas.Items.Add("P1")
                List_mas.Items.Add("P2")
                List_mas.Items.Add("FL1")
                List_mas.Items.Add("FL2")
                List_mas.Items.Add("FL3")
        End Select

        ' This check runs after the Select, so its items follow any added above. Which data is
        ' listed depends on the current cell's column: 0 gives structure names, 1 gives wk_ksy
        ' names, 3 gives steel material names, 2 gives lines read from a file, and 11 gives three
        ' fixed options. Any other column adds nothing.
        If InStr(1, master_nam, "手計算") <> 0 Then
            Select Case DataGridView101.CurrentCellAddress.X
                Case 0
                    For i = 0 To mas_koz_n
                        If Len(Trim(mas_koz_name(i))) > 0 Then List_mas.Items.Add(mas_koz_name(i))
                    Next i
                Case 1
                    For i = 0 To wk_ksy_n
                        If Len(Trim(wk_ksy_nam(i))) > 0 Then List_mas.Items.Add(wk_ksy_nam(i))
                    Next i
                Case 3
                    For i = 0 To Steel_Zai_n
                        If Len(Trim(Steel_Zai_nam(i))) > 0 Then List_mas.Items.Add(Steel_Zai_nam(i))
                    Next i
                Case 2
                    Dim koz1_nam, filenam As String
                    ' Column 0 of the current row holds the structure name, and the first exact
                    ' match in mas_koz_name selects the file under Data_Dir.
                    koz1_nam = Trim(CStr(DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value))
                    filenam = ""
                    For i = 0 To mas_koz_n
                        If koz1_nam = mas_koz_name(i) Then
                            filenam = Data_Dir & "\" & mas_koz_file(i)
                            Exit For
                        End If
                    Next
                    ' The file is read only when a match was found, Dir finds the file and its
                    ' length is above zero.
                    If Len(Trim(filenam)) > 0 Then
                        If Len(Dir(filenam)) > 0 Then
                            If FileLen(filenam) > 0 Then
                                FileOpen(1, filenam, OpenMode.Input)
                                Dim iex As Short
                                Dim sciarr() As Object
                                iex = 15 : ReDim sciarr(iex)
                                Dim strf As String = ""
                                Dim mojiretu As String
                                Do Until EOF(1)
                                    strf = LineInput(1)
                                    ' ReDim without Preserve clears all 16 slots (indices 0 to 15)
                                    ' before each line is parsed, so fields from the previous line
                                    ' cannot carry over.
                                    ReDim sciarr(iex) : Call Line_Analysis_IO(strf, sciarr, iex)
                                    If Len(Trim(sciarr(0))) > 0 Then
                                        ' Fields 2 and 3 are each followed by Ele_k, fields 3 and
                                        ' 4 are joined directly, and "★" plus field 11 is appended
                                        ' only when field 11 is non-blank; lines whose field 0 is
                                        ' blank are skipped.
                                        mojiretu = sciarr(2) & Ele_k & sciarr(3) & sciarr(4) & Ele_k & sciarr(5) & Ele_k & sciarr(6) & Ele_k & sciarr(7)
                                        If Len(Trim(sciarr(11))) > 0 Then mojiretu = mojiretu & "★" & sciarr(11)
                                        List_mas.Items.Add(mojiretu)
                                    End If
                                Loop
                                FileClose(1)
                            End If
                        End If
                    End If

                Case 11 ' ﾎﾞﾙﾄｻｲｽﾞさの位置指定　2016/02/12 add
                    List_mas.Items.Add("3")
                    List_mas.Items.Add("切上0")
                    List_mas.Items.Add("切捨0")

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Every edit of the column code recalculates the labels and section values.
    ''' </summary>
    Private Sub Cfu_TextChanged(sender As Object, e As EventArgs) Handles cfu.TextChanged
        Call Set_Col_data()
    End Sub
    Private Sub Set_Col_data()
        ' The labels are cleared first, so a blank code leaves them empty; the shared Col_* values
        ' are not reset on that early exit.
        Label_Cx.Text = ""
        Label_Cy.Text = ""
        If Len(Trim(cfu.Text)) <= 0 Then Exit Sub
        Call Col_Ele_Get(cfu.Text, "", "")

        ' Col_Ele_Get has just filled these arrays for the code, and only index 0 is shown.
        Label_Cx.Text = Col_Ste_kzx(0)
        Label_Cy.Text = Col_Ste_kzy(0)

        ' A non-blank Y joint replaces the X joint. The joint level is overwritten only when
        ' non-blank, so otherwise the previous text stays.
        jnt.Text = Col_Ste_jtx
        If Len(Trim(Col_Ste_jty)) > 0 Then jnt.Text = Col_Ste_jty
        If Len(Trim(Col_Ste_jnl)) > 0 Then jnt_Lvl.Text = Col_Ste_jnl

        ' These are reset so that a code with no usable section ends with zeros and an empty
        ' member name.
        Col_Menber = "" : Col_Flange_t = 0 : Col_Web_t = 0 : Col_Bx = 0 : Col_By = 0
        Dim bx, hy, tw, tf As Double
        Dim nam As String = ""
        Dim buz As String = ""
        bx = 0 : hy = 0 : tw = 0 : tf = 0
        ' The X section takes precedence, and the Y section is used only when X is blank.
        If Len(Trim(Label_Cx.Text)) > 0 Then
            Call Calc_Koz_Section(Label_Cx.Text, nam, bx, hy, tw, tf, buz)
            Col_Menber = Trim(Label_Cx.Text)
        ElseIf Len(Trim(Label_Cy.Text)) > 0 Then
            Call Calc_Koz_Section(Label_Cy.Text, nam, bx, hy, tw, tf, buz)
            Col_Menber = Trim(Label_Cy.Text)
        End If
        ' The section values are multiplied by 1000 for millimetres. Col_Bx comes from hy and
        ' Col_By from bx; for example, hy = 0.4 gives Col_Bx = 400.
        Col_Flange_t = tf * 1000.0#        '柱フランジ幅mm
        Col_Web_t = tw * 1000.0#           '柱　ウェブ幅mm
        Col_Bx = hy * 1000
        Col_By = bx * 1000
    End Sub
    Private Sub Buz_j_TextChanged(sender As Object, e As EventArgs) Handles buz_j.TextChanged
        ' The label is cleared and then set from Gir_Ste_koz(1) after Gir_Ele_Get looks up the
        ' typed girder code.
        Label_Gj.Text = ""
        Dim noryk As Boolean
        Call Gir_Ele_Get(buz_j.Text, "", "", noryk)
        Label_Gj.Text = Gir_Ste_koz(1)
    End Sub
    Private Sub Buz_i_TextChanged(sender As Object, e As EventArgs) Handles buz_i.TextChanged
        ' This handler works the same way as the j-end one, but for the i-end text box and
        ' Label_Gi.
        Label_Gi.Text = ""
        Dim noryk As Boolean
        Call Gir_Ele_Get(buz_i.Text, "", "", noryk)
        Label_Gi.Text = Gir_Ste_koz(1)
    End Sub


End Class
