' Reads a text file of slab records, holds the current record in module-level fields, and computes
' take-off quantities for each record whose division matches the requested one. The quantities are
' concrete, parts below ground level, ground-work layers, fill, formwork and reinforcing bars.
' Calc_Rc_Slb drives the read loop: it calls Data_Clr when a "区分番号" header line starts a record,
' and calls Rc_Slb on the held record before the next header or after the last line. Rc_Slb checks
' the record against shared tables, works out the clear spans and runs once per storey in the
' record's range, writing each line with Output_Line and booking each total with Out_Bui_Syuukei.
' Cig_Data_Get loads a slab's layer rows into the wk_Cig arrays, which Rc_Slb walks per storey;
' messages go to file number 111 and to List_err.
Option Strict Off
Option Explicit On

Module Module_Calc_Rc_Slb

    ''' <summary>
    ''' Slab values from the "ｽﾗﾌﾞ配置" and "ｽﾗﾌﾞ絶対座標値" lines, each divided by 1000 on read. Rc_Slb
    ''' may recompute Slb_spx, Slb_spy, Slb_ucx and Slb_ucy, and it swaps the last two so that
    ''' Slb_ucx ends as the shorter clear length.
    ''' </summary>
    Private Slb_Lvl As Double
    Private Slb_spx As Double
    Private Slb_spy As Double
    Private Slb_ucx As Double
    Private Slb_ucy As Double
    Private Slb_iz As Double
    ''' <summary>
    ''' Per-side widths taken from the "梁配置" line and divided by 1000. Rc_Slb uses a side's width
    ''' when that side has no girder name, and subtracts half of each from the span when it derives
    ''' the clear lengths.
    ''' </summary>
    Private Ghab_L As Double
    Private Ghab_R As Double
    Private Ghab_U As Double
    Private Ghab_D As Double
    ''' <summary>
    ''' Parallel arrays filled by Cig_Data_Get, one element per "データ" row, indexed 0 to Cig_count.
    ''' wk_Cig_atu holds item 8 divided by 1000; the others hold the raw text items.
    ''' </summary>
    Private wk_Cig_ksy() As String
    Private wk_Cig_kom() As String
    Private wk_Cig_tk1() As String
    Private wk_Cig_tk2() As String
    Private wk_Cig_tan() As String
    Private wk_Cig_atu() As Double
    Private wk_Cig_ore() As String
    ''' <summary>
    ''' Holds the last message built. Each message is written with PrintLine to file number 111 and
    ''' also added to List_err.
    ''' </summary>
    Private err_string As String = ""
    ''' <summary>
    ''' Header fields of the current record, set from items 2 to 8 of a "区分番号" line. bai is turned
    ''' into a multiplier with Val at every quantity, so a blank or non-numeric bai multiplies by 0.
    ''' </summary>
    Private no As String = ""
    Private sou1 As String = ""
    Private sou2 As String = ""
    Private com As String = ""
    Private bai As String = ""
    Private kbn As String = ""
    Private fug As String = ""
    Private calc As String = ""
    Private Slb_Cig As String = ""
    Private Slb_Sas As String = ""
    Private Slb_Glv As String = ""
    Private Slb_Kuv As String = ""
    Private Slb_xnm1 As String = ""
    Private Slb_xnm2 As String = ""
    Private Slb_ynm1 As String = ""
    Private Slb_ynm2 As String = ""
    ''' <summary>
    ''' Per side (L, R, U, D): girder name, offset text and two end texts, all from the "梁配置" line.
    ''' An offset text starts with L, C or R and may be followed by a number.
    ''' </summary>
    Private Gnam_L As String = ""
    Private Gyor_L As String = ""
    Private Gteu_L As String = ""
    Private Gted_L As String = ""
    Private Gnam_R As String = ""
    Private Gyor_R As String = ""
    Private Gteu_R As String = ""
    Private Gted_R As String = ""
    Private Gnam_U As String = ""
    Private Gyor_U As String = ""
    Private Gteu_U As String = ""
    Private Gted_U As String = ""
    Private Gnam_D As String = ""
    Private Gyor_D As String = ""
    Private Gteu_D As String = ""
    Private Gted_D As String = ""
    ''' <summary>
    ''' Four rows from the "補強筋" line, each with a count, a bar name and two end specifications.
    ''' Rows 0 and 1 are measured along Slb_ucx and rows 2 and 3 along Slb_ucy, after Rc_Slb's swap.
    ''' </summary>
    Private Hok_n(3) As Integer
    Private Hok_k(3) As String
    Private Hok_tei(3) As String
    Private Hok_tej(3) As String
    ''' <summary>
    ''' Per-side edge-form texts from the "小口型枠" line; a side is measured only when its text
    ''' contains "拾う".
    ''' </summary>
    Private Kwak_L As String = ""
    Private Kwak_R As String = ""
    Private Kwak_U As String = ""
    Private Kwak_D As String = ""
    ''' <summary>
    ''' From the "受筋" line. Text containing "拾わない" suppresses the i_n = 4 pass (X) or the i_n = 5
    ''' pass (Y) of the bar loop.
    ''' </summary>
    Private Uke_kinX As String = ""
    Private Uke_kinY As String = ""
    ''' <summary>
    ''' Upper bound of the wk_Cig arrays, not a row count. It is 0 both when one row was loaded and
    ''' when none was; in the second case wk_Cig_ksy(0) is blank, and Rc_Slb skips that row.
    ''' </summary>
    Private Cig_count As Integer = 0

    ''' <summary>
    ''' Sets most per-record fields back to blank or zero before a new header is read. A record that
    ''' omits a line, for example "梁配置", therefore gets empty girder names and zero widths instead
    ''' of the previous record's values.
    ''' </summary>
    Private Sub Data_Clr()
        no = ""
        sou1 = ""
        sou2 = ""
        com = ""
        bai = ""
        kbn = ""
        fug = ""
        calc = ""
        Slb_Lvl = 0.0#
        Slb_Cig = ""
        Slb_xnm1 = ""
        Slb_xnm2 = ""
        Slb_ynm1 = ""
        Slb_ynm2 = ""
        Slb_spx = 0.0#
        Slb_spy = 0.0#
        Slb_ucx = 0.0#
        Slb_ucy = 0.0#
        Slb_iz = 0.0#

        Gnam_L = ""
        Ghab_L = 0.0#
        Gyor_L = ""
        Gteu_L = ""
        Gted_L = ""
        Gnam_R = ""
        Ghab_R = 0.0#
        Gyor_R = ""
        Gteu_R = ""
        Gted_R = ""
        Gnam_U = ""
        Ghab_U = 0.0#
        Gyor_U = ""
        Gteu_U = ""
        Gted_U = ""
        Gnam_D = ""
        Ghab_D = 0.0#
        Gyor_D = ""
        Gteu_D = ""
        Gted_D = ""

        Kwak_L = ""
        Kwak_R = ""
        Kwak_U = ""
        Kwak_D = ""
        Uke_kinX = ""
        Uke_kinY = ""

    End Sub
    ''' <summary>
    ''' Entry point; its parameters are used as follows. In_case picks the title of the error
    ''' header, and any value other than "一連" or "個別" stops the run. koj_kbn is the division to
    ''' compute, inp_path is the record file, and err_path is deleted and reopened for output.
    ''' Detail lines follow their header, so a record is computed only when its end is known: at the
    ''' next "区分番号" line or at end of file.
    ''' </summary>
    Public Sub Calc_Rc_Slb(ByVal In_case As String, ByVal koj_kbn As String, ByVal inp_path As String, ByVal err_path As String)

        ' Without a case name, an existing input file and a non-empty input file, nothing runs.
        ' The old error file is deleted before the input checks, so it is gone even when no
        ' computation follows.
        If Len(In_case) <= 0 Then Exit Sub
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        If FileLen(inp_path) <= 0 Then Exit Sub

        Dim Koj_Str As String
        FileOpen(131, err_path, OpenMode.Output)

        Koj_Str = ""
        ' The division text goes through FixStr with 20 and then Trim. A blank division leaves
        ' Koj_Str empty, so the header carries no division marker.
        If Len(Trim(koj_kbn)) > 0 Then Koj_Str = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"

        If In_case = "一連" Then
            ' The header line combines the marker, the case's entry at index 3 of Rcichiren_nam or
            ' Rckobetu_nam, and a fixed suffix.
            err_string = "■■■" & Koj_Str & Rcichiren_nam(3) & "ｴﾗｰﾒｯｾｰｼﾞ"
        ElseIf In_case = "個別" Then
            err_string = "■■■" & Koj_Str & Rckobetu_nam(3) & "ｴﾗｰﾒｯｾｰｼﾞ"
        Else
            Exit Sub
        End If
        PrintLine(111, err_string)
        ' Items.Add returns the new item's index, and assigning that index to SelectedIndex
        ' selects the message just added. Every message in this module is shown this way.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)

        ' File number 1 stays open across the Rc_Slb calls made inside this loop. Cig_Data_Get
        ' opens file number 201 meanwhile, so the two numbers must stay distinct.
        FileOpen(1, inp_path, OpenMode.Input)
        Dim max1 As Integer = 40
        Dim wk_Item(max1) As Object
        Dim sepa_kbn As Boolean
        Dim next_kbn As Boolean
        Dim strLine As String

        ' Reading starts from the first line of the file.
        Seek(1, 1)
        sepa_kbn = False
        next_kbn = False
        Do While Not EOF(1)
            strLine = LineInput(1)
            ' wk_Item is re-dimensioned before every line, so any item a short line lacks is
            ' Nothing rather than a leftover from the previous line. Line_Analysis_IO then fills
            ' it from strLine, and items are read by index below.
            ReDim wk_Item(max1)
            Call Line_Analysis_IO(strLine, wk_Item, max1)

            ' A header line starts a new record. The held record is computed first and cleared
            ' afterwards; reversing these two steps would lose the previous record's values.
            If InStr(1, strLine, "区分番号") <> 0 Then
                ' sepa_kbn marks the record now held as one whose division matched.
                If sepa_kbn Then Call Rc_Slb(In_case)
                sepa_kbn = False

                ' Until the skip tests below have run, only no is set from the new header.
                Call Data_Clr()
                no = wk_Item(2)

                next_kbn = False
                ' A remark (item 4) starting with "×" excludes the record. Setting next_kbn makes
                ' every detail line be ignored until the next header.
                If Len(Trim(wk_Item(4))) > 0 Then
                    If Mid(wk_Item(4), 1, 1) = "×" Then
                        next_kbn = True
                        Continue Do
                    End If
                End If

                ' A record with a blank symbol gets a warning and is not computed. next_kbn stays
                ' False here, so its detail lines are still stored, but sepa_kbn also stays False
                ' and Rc_Slb is never called for it.
                If Len(Trim(wk_Item(3))) <= 0 Then
                    err_string = "war: 部材符号が空白です。◆" & no
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Continue Do
                End If

                fug = wk_Item(3)
                com = wk_Item(4)
                sou1 = wk_Item(5)
                sou2 = wk_Item(6)
                bai = wk_Item(7)
                kbn = wk_Item(8)

                ' Only records whose item 8 equals koj_kbn after trimming both are computed. For
                ' example, koj_kbn " A " matches item 8 "A". Any other record is read past with
                ' next_kbn set.
                If Trim(koj_kbn) <> Trim(kbn) Then
                    next_kbn = True
                Else
                    sepa_kbn = True
                End If
            ElseIf InStr(1, strLine, "ｽﾗﾌﾞ配置") <> 0 And next_kbn = False Then
                ' calc decides in Rc_Slb whether spans are kept as given ("基本ｽﾊﾟﾝ"), whether clear
                ' lengths are kept as given ("内法長さ"), or whether both are derived.
                calc = wk_Item(2)
                ' Every length read from the record is divided by 1000 here, so all later
                ' arithmetic uses these scaled units. Val returns 0 for a blank item.
                Slb_Lvl = Val(wk_Item(3)) / 1000
                Slb_Cig = wk_Item(4)
                Slb_xnm1 = wk_Item(5)
                Slb_xnm2 = wk_Item(6)
                Slb_ynm1 = wk_Item(7)
                Slb_ynm2 = wk_Item(8)
                Slb_spx = Val(wk_Item(9)) / 1000
                Slb_spy = Val(wk_Item(10)) / 1000
                Slb_ucx = Val(wk_Item(11)) / 1000
                Slb_ucy = Val(wk_Item(12)) / 1000
                ' Rc_Slb searches these three texts for "上"/"下" and for "拾わない".
                Slb_Sas = wk_Item(13)
                Slb_Glv = wk_Item(14)
                Slb_Kuv = wk_Item(15)

            ElseIf InStr(1, strLine, "ｽﾗﾌﾞ絶対座標値") <> 0 And next_kbn = False Then
                ' Only item 4 of this line is used. It becomes Slb_iz, the level that Rc_Slb
                ' compares with Genkyou_Gl_lvl × 0.001.
                Slb_iz = Val(wk_Item(4)) / 1000

            ElseIf InStr(1, strLine, "梁配置") <> 0 And next_kbn = False Then
                ' Items 2 to 21 form four groups of five, in the order L, R, U, D: name, width,
                ' offset, and two end texts.
                Gnam_L = wk_Item(2)
                Ghab_L = Val(wk_Item(3)) / 1000
                Gyor_L = wk_Item(4)
                Gteu_L = wk_Item(5)
                Gted_L = wk_Item(6)
                Gnam_R = wk_Item(7)
                Ghab_R = Val(wk_Item(8)) / 1000
                Gyor_R = wk_Item(9)
                Gteu_R = wk_Item(10)
                Gted_R = wk_Item(11)
                Gnam_U = wk_Item(12)
                Ghab_U = Val(wk_Item(13)) / 1000
                Gyor_U = wk_Item(14)
                Gteu_U = wk_Item(15)
                Gted_U = wk_Item(16)
                Gnam_D = wk_Item(17)
                Ghab_D = Val(wk_Item(18)) / 1000
                Gyor_D = wk_Item(19)
                Gteu_D = wk_Item(20)
                Gted_D = wk_Item(21)

            ElseIf InStr(1, strLine, "補強筋") <> 0 And next_kbn = False Then
                ' Items 2 to 17 form four groups of four: count (through Val), bar name, and two
                ' end specifications.
                Hok_n(0) = Val(wk_Item(2))
                Hok_k(0) = wk_Item(3)
                Hok_tei(0) = wk_Item(4)
                Hok_tej(0) = wk_Item(5)
                Hok_n(1) = Val(wk_Item(6))
                Hok_k(1) = wk_Item(7)
                Hok_tei(1) = wk_Item(8)
                Hok_tej(1) = wk_Item(9)

                Hok_n(2) = Val(wk_Item(10))
                Hok_k(2) = wk_Item(11)
                Hok_tei(2) = wk_Item(12)
                Hok_tej(2) = wk_Item(13)
                Hok_n(3) = Val(wk_Item(14))
                Hok_k(3) = wk_Item(15)
                Hok_tei(3) = wk_Item(16)
                Hok_tej(3) = wk_Item(17)

            ElseIf InStr(1, strLine, "小口型枠") <> 0 And next_kbn = False Then
                ' Items 2 to 5 give the L, R, U and D edge-form texts, in that order.
                Kwak_L = wk_Item(2)
                Kwak_R = wk_Item(3)
                Kwak_U = wk_Item(4)
                Kwak_D = wk_Item(5)

            ElseIf InStr(1, strLine, "受筋") <> 0 And next_kbn = False Then
                ' Item 2 applies to the X extra-bar pass and item 3 to the Y extra-bar pass.
                Uke_kinX = wk_Item(2)
                Uke_kinY = wk_Item(3)

            End If
        Loop
        ' The last record has no header after it, so it is computed here, once the loop has ended.
        If sepa_kbn Then Call Rc_Slb(In_case)

        FileClose(1)
        FileClose(131)

    End Sub
    ''' <summary>
    ''' Computes the one record held in the module fields. It first checks the storey names and
    ''' girder symbols, then fixes the clear lengths and swaps them so that Slb_ucx is the shorter.
    ''' Then, for each storey from sou1 to sou2, it writes the quantity lines and books their
    ''' totals. A failed storey or slab check prints one message and leaves with no output for the
    ''' record; an unknown girder symbol is only reported.
    ''' </summary>
    Private Sub Rc_Slb(ByVal In_case As String)
        Dim Gir_flg As Boolean
        err_string = ""
        Dim err_mas As String = ""
        Dim i As Short
        Dim Data_Err_Flg As Boolean
        Dim max1 As Integer = 40
        Dim wk_Item(max1) As Object
        Dim Name_Zmax As Integer
        Dim Name_Zmin As Integer
        Dim sw As Boolean

        Data_Err_Flg = False

        ' Both storey names must be present before the table search.
        If Len(Trim(sou1)) <= 0 Then
            err_string = "err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        If Len(Trim(sou2)) <= 0 Then
            err_string = "err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        Name_Zmin = -1
        Name_Zmax = -1
        ' Linear search of rc_vol_Z_nam for the first exact match. The index found is the storey's
        ' position, and the storey loop later runs over indices Name_Zmin to Name_Zmax inclusive.
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then
                Name_Zmin = i
                Exit For
            End If
        Next
        If Name_Zmin < 0 Then
            err_string = "err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & Name_Zmin
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' Same search for the upper storey. Equal names give the same index and therefore a single
        ' storey.
        For i = 0 To rc_vol_Z_nam_n
            If sou2 = rc_vol_Z_nam(i) Then
                Name_Zmax = i
                Exit For
            End If
        Next
        If Name_Zmax < 0 Then
            err_string = "err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & Name_Zmax
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' The range must run upward in table order. For example, indices 3 and 1 are refused.
        If Name_Zmax < Name_Zmin Then
            err_string = "err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。" & " ◆区分:" & no & "  符号:" & fug & "  層名1:" & Name_Zmin & "  層名2:" & Name_Zmax
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If


        '配置Dataのｴﾗｰ Check 
        If Len(Trim(Gnam_L)) > 0 Then
            ' A named girder must appear in Gir_fu (0 to Gir_n). Unlike the checks above, a
            ' missing one is reported but does not stop the record. A blank name is not checked.
            Data_Err_Flg = False
            For i = 0 To Gir_n
                If Gnam_L = Gir_fu(i) Then
                    Data_Err_Flg = True
                    Exit For
                End If
            Next
            If Data_Err_Flg = False Then
                err_string = "err: 左側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & Gnam_L
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            End If
        End If

        If Len(Trim(Gnam_R)) > 0 Then
            Data_Err_Flg = False
            For i = 0 To Gir_n
                If Gnam_R = Gir_fu(i) Then
                    Data_Err_Flg = True
                    Exit For
                End If
            Next
            If Data_Err_Flg = False Then
                err_string = "err: 右側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & Gnam_R
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            End If
        End If

        If Len(Trim(Gnam_U)) > 0 Then
            Data_Err_Flg = False
            For i = 0 To Gir_n
                If Gnam_U = Gir_fu(i) Then
                    Data_Err_Flg = True
                    Exit For
                End If
            Next
            If Data_Err_Flg = False Then
                err_string = "err: 上側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & Gnam_U
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            End If
        End If

        If Len(Trim(Gnam_D)) > 0 Then
            Data_Err_Flg = False
            For i = 0 To Gir_n
                If Gnam_D = Gir_fu(i) Then
                    Data_Err_Flg = True
                    Exit For
                End If
            Next
            If Data_Err_Flg = False Then
                err_string = "err: 下側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & Gnam_D
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            End If
        End If


        Dim gWid_L As Double = 0
        Dim gWid_R As Double = 0
        Dim gWid_U As Double = 0
        Dim gWid_D As Double = 0
        ' Gir_Ele_Get is called for each side whether or not it has a name. For a named side, the
        ' width is Gir_Rc_Bb(1) divided by 1000, or Gir_Rc_Bb(0) when that gives 0 or less. For an
        ' unnamed side, the record's own width is used if it is positive; otherwise the width
        ' stays 0.
        Call Gir_Ele_Get(Gnam_L, "", "", Gir_flg)
        If Len(Trim(Gnam_L)) > 0 Then
            gWid_L = Val(Gir_Rc_Bb(1)) / 1000
            If gWid_L <= 0 Then gWid_L = Val(Gir_Rc_Bb(0)) / 1000
        ElseIf Len(Trim(Gnam_L)) <= 0 And Ghab_L > 0 Then
            gWid_L = Ghab_L
        End If

        Call Gir_Ele_Get(Gnam_R, "", "", Gir_flg)
        If Len(Trim(Gnam_R)) > 0 Then
            gWid_R = Val(Gir_Rc_Bb(1)) / 1000
            If gWid_R <= 0 Then gWid_R = Val(Gir_Rc_Bb(0)) / 1000
        ElseIf Len(Trim(Gnam_R)) <= 0 And Ghab_R > 0 Then
            gWid_R = Ghab_R
        End If

        Call Gir_Ele_Get(Gnam_U, "", "", Gir_flg)
        If Len(Trim(Gnam_U)) > 0 Then
            gWid_U = Val(Gir_Rc_Bb(1)) / 1000
            If gWid_U <= 0 Then gWid_U = Val(Gir_Rc_Bb(0)) / 1000
        ElseIf Len(Trim(Gnam_U)) <= 0 And Ghab_U > 0 Then
            gWid_U = Ghab_U
        End If

        Call Gir_Ele_Get(Gnam_D, "", "", Gir_flg)
        If Len(Trim(Gnam_D)) > 0 Then
            gWid_D = Val(Gir_Rc_Bb(1)) / 1000
            If gWid_D <= 0 Then gWid_D = Val(Gir_Rc_Bb(0)) / 1000
        ElseIf Len(Trim(Gnam_D)) <= 0 And Ghab_D > 0 Then
            gWid_D = Ghab_D
        End If


        Dim fil_pro As String = ""
        Dim AB_X0 As Integer
        Dim AB_Y0 As Integer
        Dim wk_uc As String
        Dim i_n As Short

        Dim i_uc, wk_i As Short
        Dim In_Str As String

        ' When calc contains "基本ｽﾊﾟﾝ" or "内法長さ", the spans read from the record are kept.
        ' Otherwise each span is summed from the grid table, provided both of its grid names are
        ' given.
        If InStr(1, calc, "基本ｽﾊﾟﾝ") <> 0 Then

        ElseIf InStr(1, calc, "内法長さ") <> 0 Then

        Else
            ' Sums rc_vol_X_spn from the row named Slb_xnm1 up to, but not including, the row
            ' named Slb_xnm2. Example: rows A, B, C with spans 3000, 4000, 5000, xnm1 = A and xnm2
            ' = C. A sets 3000 and starts the sum, B adds 4000, and C exits, so Slb_spx = 7.0. If
            ' Slb_xnm2 comes before Slb_xnm1 in the table, the loop exits before summing and
            ' Slb_spx becomes 0.
            If Len(Trim(Slb_xnm1)) > 0 And Len(Trim(Slb_xnm2)) > 0 Then
                AB_X0 = 0
                sw = False
                For i = 0 To rc_vol_X_n
                    If Trim(Slb_xnm1) = rc_vol_X_nam(i) Then
                        AB_X0 = rc_vol_X_spn(i)
                        sw = True
                    ElseIf Trim(Slb_xnm2) = rc_vol_X_nam(i) Then
                        Exit For
                    Else
                        If sw Then
                            AB_X0 = AB_X0 + rc_vol_X_spn(i)
                        End If
                    End If
                Next
                Slb_spx = AB_X0 / 1000
            End If

            ' The same summation along Y, using rc_vol_Y_nam and rc_vol_Y_spn.
            If Len(Trim(Slb_ynm1)) > 0 And Len(Trim(Slb_ynm2)) > 0 Then
                AB_Y0 = 0
                sw = False
                For i = 0 To rc_vol_Y_n
                    If Trim(Slb_ynm1) = rc_vol_Y_nam(i) Then
                        AB_Y0 = rc_vol_Y_spn(i)
                        sw = True
                    ElseIf Trim(Slb_ynm2) = rc_vol_Y_nam(i) Then
                        Exit For
                    Else
                        If sw Then
                            AB_Y0 = AB_Y0 + rc_vol_Y_spn(i)
                        End If
                    End If
                Next

                Slb_spy = AB_Y0 / 1000
            End If
        End If


        Dim GL_X1 As Double = 0
        Dim GL_X2 As Double = 0
        Dim GL_Y1 As Double = 0
        Dim GL_Y2 As Double = 0
        Dim wk_hab As Double
        Dim wk_Skk As String
        Dim sw_Skk As String
        Dim wk_Glv As Double
        Dim wk_kbn As String
        Dim uc_pw As Double = 0
        ' For each side that has a girder name, converts its offset text into uc_pw. The first
        ' letter (C when the text is blank) picks the rule, and any number after it is divided by
        ' 1000. L gives number + width/2, C gives the number, and R gives number − width/2.
        ' Example: "L150" with width 0.4 gives 0.15 + 0.2 = 0.35. A side with no name keeps 0.
        For i_uc = 0 To 3
            In_Str = ""
            wk_hab = 0.0#
            wk_Skk = ""
            sw_Skk = ""
            wk_Glv = 0.0#
            wk_kbn = ""

            Select Case i_uc
                Case 0
                    In_Str = Trim(Gnam_L)
                    wk_Skk = Trim(Gyor_L)
                    wk_hab = gWid_L
                    wk_kbn = "左側"
                Case 1
                    In_Str = Trim(Gnam_R)
                    wk_Skk = Trim(Gyor_R)
                    wk_hab = gWid_R
                    wk_kbn = "右側"
                Case 2
                    In_Str = Trim(Gnam_U)
                    wk_Skk = Trim(Gyor_U)
                    wk_hab = gWid_U
                    wk_kbn = "奥側"
                Case 3
                    In_Str = Trim(Gnam_D)
                    wk_Skk = Trim(Gyor_D)
                    wk_hab = gWid_D
                    wk_kbn = "前側"
            End Select
            If Len(In_Str) > 0 Then
                sw_Skk = "C"
                wk_Glv = 0.0#
                If Len(wk_Skk) > 0 Then
                    sw_Skk = Mid(wk_Skk, 1, 1)
                    ' A bad first letter skips only this side, which leaves its GL_ value at 0.
                    If sw_Skk <> "L" And sw_Skk <> "C" And sw_Skk <> "R" Then
                        err_string = "err: ◆区分:" & no & "  " & wk_kbn & "梁の寄り指定が不正。頭文字は L ,C ,R のみ"
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Continue For
                    End If
                End If
                If Len(wk_Skk) > 1 Then
                    ' Val reads the digits after the letter, so "C" alone or "R" followed by text
                    ' gives 0.
                    wk_Glv = Val(Mid(wk_Skk, 2)) / 1000
                End If
                uc_pw = 0.0#
                If sw_Skk = "L" Then
                    uc_pw = wk_Glv + wk_hab / 2
                ElseIf sw_Skk = "C" Then
                    uc_pw = wk_Glv
                ElseIf sw_Skk = "R" Then
                    uc_pw = wk_Glv - wk_hab / 2
                End If
                Select Case i_uc
                    Case 0
                        GL_X1 = uc_pw
                    Case 1
                        GL_X2 = uc_pw
                    Case 2
                        GL_Y1 = uc_pw
                    Case 3
                        GL_Y2 = uc_pw
                End Select
            End If
        Next


        ' Unless calc contains "内法長さ", the clear lengths are the spans corrected by the side
        ' offsets and reduced by half of each Ghab_ width. Example: Slb_spx 6.0, GL_X1 0.1, GL_X2
        ' 0 and Ghab_L = Ghab_R = 0.4 give 6.0 − 0.1 + 0 − 0.2 − 0.2 = 5.5. The halves come from
        ' the record's Ghab_ values; the offsets used the gWid_ widths.
        If InStr(1, calc, "内法長さ") <> 0 Then

        Else

            Slb_ucx = Slb_spx - GL_X1 + GL_X2 - Ghab_L / 2 - Ghab_R / 2
            Slb_ucy = Slb_spy - GL_Y2 + GL_Y1 - Ghab_D / 2 - Ghab_U / 2

        End If

        ' The clear lengths before any swap are kept in uc_x and uc_y. The edge formwork below
        ' measures each side by its original direction.
        Dim uc_x As Double = Slb_ucx
        Dim uc_y As Double = Slb_ucy
        Dim code_xy As String = "X"

        ' Slb_ucx is made the shorter side. When Y is shorter, the two lengths swap, code_xy
        ' becomes "Y", and reinforcement rows 0 and 1 trade places with rows 2 and 3 so that the
        ' short-side rows still go with Slb_ucx. Equal lengths count as X.
        If Slb_ucy < Slb_ucx Then
            code_xy = "Y"
            Dim kari_uc As Double
            kari_uc = Slb_ucx
            Slb_ucx = Slb_ucy
            Slb_ucy = kari_uc

            Dim n_tk1 As Integer
            Dim k_tk1 As String
            Dim s_tk1 As String
            Dim e_tk1 As String

            Dim n_tk2 As Integer
            Dim k_tk2 As String
            Dim s_tk2 As String
            Dim e_tk2 As String

            n_tk1 = Hok_n(2)
            k_tk1 = Hok_k(2)
            s_tk1 = Hok_tei(2)
            e_tk1 = Hok_tej(2)

            n_tk2 = Hok_n(3)
            k_tk2 = Hok_k(3)
            s_tk2 = Hok_tei(3)
            e_tk2 = Hok_tej(3)

            Hok_n(2) = Hok_n(0)
            Hok_k(2) = Hok_k(0)
            Hok_tei(2) = Hok_tei(0)
            Hok_tej(2) = Hok_tej(0)

            Hok_n(3) = Hok_n(1)
            Hok_k(3) = Hok_k(1)
            Hok_tei(3) = Hok_tei(1)
            Hok_tej(3) = Hok_tej(1)

            Hok_n(0) = n_tk1
            Hok_k(0) = k_tk1
            Hok_tei(0) = s_tk1
            Hok_tej(0) = e_tk1

            Hok_n(1) = n_tk2
            Hok_k(1) = k_tk2
            Hok_tei(1) = s_tk2
            Hok_tej(1) = e_tk2

        Else

            ' When X is already the shorter side, the girder end texts rotate: L takes U's, R
            ' takes D's, U takes R's and D takes L's. The bar loop reads Gteu_D/Gteu_U and
            ' Gted_D/Gted_U for short-span bars, and the L/R texts for long-span bars.
            Dim s_ghL As String
            Dim e_ghL As String
            Dim s_ghR As String
            Dim e_ghR As String
            Dim s_ghU As String
            Dim e_ghU As String
            Dim s_ghD As String
            Dim e_ghD As String

            s_ghL = Gteu_L
            e_ghL = Gted_L
            s_ghR = Gteu_R
            e_ghR = Gted_R
            s_ghU = Gteu_U
            e_ghU = Gted_U
            s_ghD = Gteu_D
            e_ghD = Gted_D
            Gteu_L = s_ghU
            Gted_L = e_ghU
            Gteu_R = s_ghD
            Gted_R = e_ghD
            Gteu_U = s_ghR
            Gted_U = e_ghR
            Gteu_D = s_ghL
            Gted_D = e_ghL

        End If

        ' After the swap, Slb_ucx is the short clear length and Slb_ucy the long one. Either one
        ' being 0 or less stops the record.
        If Slb_ucx <= 0 Then
            err_string = "err: 短辺内法長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        If Slb_ucy <= 0 Then
            err_string = "err: 長辺内法長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        Slb_Ele_Get(fug)
        ' A blank second thickness takes the first, so the mean thickness is then that single
        ' value.
        If Len(Trim(Slb_Rc_at1)) <= 0 Then
            Slb_Rc_at1 = Slb_Rc_at0
        End If

        ' Example: thickness texts 150 and 200 give At0 0.15, At1 0.2 and Avar_th 0.175. The mean
        ' is used for concrete, layer depths and some edge forms.
        Dim At0 As Double = Val(Slb_Rc_at0) / 1000
        Dim At1 As Double = Val(Slb_Rc_at1) / 1000
        Dim Avar_th As Double = (At0 + At1) / 2

        Dim fCon As String = Slb_Zcon
        Dim fWak As String = Slb_Zwak

        '符号存在チェック
        Data_Err_Flg = False
        ' fug must appear in Slb_fu (0 to Slb_n). This check runs after Slb_Ele_Get, and failing
        ' it stops the record before any output.
        For i = 0 To Slb_n
            If fug = Slb_fu(i) Then
                Data_Err_Flg = True
                Exit For
            End If
        Next

        If Data_Err_Flg = False Then
            err_string = "err: 当該ｽﾗﾌﾞ符号が未定義です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If


        'GL-調整
        Dim d_SubGl As Double
        ' Difference between rc_gGl_lvl and rc_sGl_lvl, scaled by 1/1000. It is used only for
        ' layer depths written with a "GL-" prefix.
        d_SubGl = rc_gGl_lvl / 1000 - rc_sGl_lvl / 1000


        ' One pass per storey in the range. Each pass writes its own block and books its totals
        ' under the storey name Dankai.
        For i_sou As Integer = Name_Zmin To Name_Zmax
            Call Output_Line(Dbl_Line)

            Dim Hozon_Kabe As String = "躯体"
            Dim Kouz_moto As String = Slb_Rc_Koz
            Dim Dankai As String = rc_vol_Z_nam(i_sou)
            Dim Buzai_f As String = ""

            ' The record header is written only for the two known cases, which are the only ones
            ' Calc_Rc_Slb lets through.
            If In_case = "一連" Or In_case = "個別" Then
                fil_pro = " 区分No." & no
                fil_pro = fil_pro & "   符号:" & fug
                fil_pro = fil_pro & "   層:" & Dankai
                fil_pro = fil_pro & "   倍数:" & bai
                fil_pro = fil_pro & "   [ " & com & " ]"
                Call Output_Line(fil_pro)

                Call Output_Line("  ")

                Call Output_Line(Top_Line)
            Else
                fil_pro = ""
            End If

            ' keisen_Flg is not declared here. It is set after a block is written and tested
            ' before the next block, so that Fuk_Line separates them.
            keisen_Flg = False

            Buzai_f = "コンクリート"
            wk_uc = ""
            Data_Err_Flg = False
            ' Finds this storey's line in rc_con_Z_zai and rebuilds it as an underscore list with
            ' an empty second item. After the split below, original item 3 lands at 0, item 5 at 2
            ' and item 6 at 3. Example: items 3, 5, 6, 7 of "P", "24", "18", "x" give
            ' "P__24_18_x", which splits into P, blank, 24, 18, x.
            For i1 As Short = 0 To rc_vol_Z_nam_n
                ReDim wk_Item(max1)
                Call Line_Analysis_IO(rc_con_Z_zai(i1), wk_Item, max1)
                If wk_Item(0) = Dankai Then
                    wk_uc = wk_Item(3) & "_" & "_" & wk_Item(5) & "_" & wk_Item(6) & "_" & wk_Item(7)
                    Data_Err_Flg = True
                    Exit For
                End If
            Next

            ' A non-blank fCon from the slab replaces the storey line and must follow the same
            ' underscore layout. When there is neither, this storey is skipped and the loop moves
            ' on.
            If Len(Trim(fCon)) > 0 Then
                wk_uc = fCon
            ElseIf Data_Err_Flg = False Then
                err_string = "err: 算入層のｺﾝｸﾘｰﾄ強度が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & Dankai
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Continue For
            End If
            ReDim wk_Item(max1)
            Call Line_Analysis_IO_anderBar(wk_uc, wk_Item, max1)

            Dim Kou_no As String = wk_Item(0)
            Dim Kou_fck As String = wk_Item(2)
            Dim Su_den As String = wk_Item(3)
            Dim Mas_v As Double = 0
            ' A failure reported by Get_Mas_con_Fc ends the storey loop, so the remaining storeys
            ' of the record write nothing. Mas_v is later passed to every Calc_Bar_Length call.
            Call Get_Mas_con_Fc(Kou_fck, Mas_v, err_mas)
            If Len(Trim(err_mas)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If

            ' Each FixStr width fixes a column of the output line, so changing one width shifts
            ' every column after it.
            Dim Kou_tek As String = FixStr(Kou_no, 8) & " " & FixStr(Kou_fck, 6) & " " & FixStr(Su_den, 4)


            Dim Kozoku As String = "躯体"
            Dim kou_su, Su_X0, Su_Y0 As Double
            Dim Zuryo As String
            Dim Zuryo_at As Double
            Dim Zuryo_s As String
            kou_su = 0.0#
            ' The clear lengths are rounded to 2 decimals once, and the rounded values are reused
            ' for every area and volume in this storey.
            Su_X0 = Math.Round(Slb_ucx, 2)
            Su_Y0 = Math.Round(Slb_ucy, 2)

            Zuryo = ""
            Zuryo_at = 0
            Zuryo_s = ""
            ' Concrete volume is mean thickness × short × long, passed through Trim_Keta with 2
            ' and then multiplied by bai. Example: 0.175 × 5.5 × 7.0 = 6.7375 goes to Trim_Keta,
            ' and the result is multiplied by Val(bai).
            kou_su = Avar_th
            Zuryo = RSet(Format(kou_su, "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & "  "
            Zuryo_at = Trim_Keta(kou_su * Su_X0 * Su_Y0, 2)
            Zuryo_s = Format(Zuryo_at * Val(bai), "0.00")
            If Zuryo_at > 0 Then
                fil_pro = "  " & FixStr(Hozon_Kabe, 6) & " " & Kou_tek & ": " & FixStr(Zuryo, 30)
                fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m3"
            End If

            Dim gl_kyo As Double
            Dim gl_Zuryo As String
            Dim gl_Zuryo_at As Double
            Dim gl_Zuryo_s As String
            Dim gl_su As Double
            gl_kyo = 0.0#
            gl_Zuryo = ""
            gl_Zuryo_at = 0.0#
            gl_Zuryo_s = ""

            ' gl_su is the slab underside, Slb_iz less the thickness. The part of it below the
            ' ground level becomes gl_kyo, capped at the thickness. Example: Slb_iz 0.1, thickness
            ' 0.175 and ground 0 give an underside of −0.075 and gl_kyo = 0.075.
            gl_su = Slb_iz - kou_su
            If gl_su < Genkyou_Gl_lvl * 0.001 Then gl_kyo = Genkyou_Gl_lvl * 0.001 - gl_su
            If gl_kyo > kou_su Then gl_kyo = kou_su

            If gl_kyo > 0 Then
                ' When Slb_Glv contains "拾わない", the below-ground part is neither written nor
                ' booked.
                If InStr(1, Slb_Glv, "拾わない") <> 0 Then

                Else

                    gl_Zuryo = RSet(Format(gl_kyo, "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & "  "
                    gl_Zuryo_at = Trim_Keta(gl_kyo * Su_X0 * Su_Y0, 3)
                    gl_Zuryo_s = Format(gl_Zuryo_at * Val(bai), "0.00")
                    fil_pro = fil_pro & "    GL下" & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & FixStr(gl_Zuryo, 23)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(gl_Zuryo_s, 8) & " m3"

                End If

            End If

            ' The concrete line is written and booked only when the multiplied volume is positive.
            ' The below-ground part is booked separately under "土工"/"GL下数量".
            If Val(Zuryo_s) > 0 Then
                Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, Kou_no, "", Kou_fck, Su_den, "m3", Zuryo_s, "2", "")
                Call Output_Line(fil_pro)
            End If
            If gl_Zuryo_at <> 0 Then
                If InStr(1, Slb_Glv, "拾わない") <> 0 Then

                Else

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", gl_Zuryo_s, "2", "")

                End If

            End If


            ' koon_flg and toko_men are set while the layers are processed, and together they
            ' decide whether a "床付け" area line follows the layers.
            Dim koon_flg As Boolean = False
            Dim toko_size As String = ""
            Dim toko_men As Double = 0
            Dim tokotuki_suu As Boolean = False
            Dim cig_flg As Boolean = False


            ' With no layer name, everything up to KOZOU is skipped: layers, fill and the "床付け"
            ' line.
            If Len(Trim(Slb_Cig)) > 0 Then

                cig_flg = True

                ' The layers are reloaded for each storey, so the " 垂直面" suffix appended to
                ' wk_Cig_tk2 further down does not pile up across storeys.
                Call Cig_Data_Get(Slb_Cig)
                fil_pro = "  "
                Call Output_Line(fil_pro)

            Else


                GoTo KOZOU

            End If

            ' All_Qcig_hit accumulates the layer thicknesses top down, including the current
            ' layer. Slb_iz − Avar_th − All_Qcig_hit is therefore the underside of the current
            ' layer.
            Dim All_Qcig_hit As Double
            All_Qcig_hit = 0.0
            Dim gl_zai As String
            Dim gl_hit As Double
            Dim gl_mor As Double

            ' Rows with a blank wk_Cig_ksy are skipped. This also covers the single empty row left
            ' when no layer rows were loaded.
            For ii As Short = 0 To Cig_count
                If Len(Trim(wk_Cig_ksy(ii))) > 0 Then
                    All_Qcig_hit = All_Qcig_hit + wk_Cig_atu(ii)

                    ' The unit and thickness pick the formula. An "m3" layer with a thickness
                    ' gives thickness × area, an "m3" layer without one gives nothing, and any
                    ' other unit gives the plain area.
                    If wk_Cig_tan(ii) = "m3" And wk_Cig_atu(ii) > 0 Then
                        Zuryo = RSet(Format(wk_Cig_atu(ii), "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & " "
                        Zuryo_at = Trim_Keta(wk_Cig_atu(ii) * Su_X0 * Su_Y0, 2)
                    ElseIf wk_Cig_tan(ii) = "m3" And wk_Cig_atu(ii) <= 0 Then
                        Zuryo = ""
                        Zuryo_at = 0
                    Else
                        Zuryo = RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & " "
                        Zuryo_at = Trim_Keta(Su_X0 * Su_Y0, 2)
                    End If
                    ' The multiplied quantity is formatted with two decimals before it is written
                    ' or booked.
                    Zuryo_s = Format(Zuryo_at * Val(bai), "0.00")

                    Kou_tek = FixStr(wk_Cig_kom(ii), 8) & " " & FixStr(wk_Cig_tk1(ii), 6) & " " & FixStr(wk_Cig_tk2(ii), 4)

                    fil_pro = "  " & FixStr("地業", 6) & " " & Kou_tek & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " " & wk_Cig_tan(ii)

                    gl_zai = wk_Cig_ksy(ii)
                    gl_Zuryo_at = 0.0#

                    '--- ｸﾞﾗｳﾝﾄﾞﾚﾍﾞﾙ計算
                    If wk_Cig_atu(ii) > 0 Then
                        gl_hit = Slb_iz - Avar_th - All_Qcig_hit
                        ' The part of this layer below the ground level is capped at the layer's
                        ' own thickness and appended to the same output line as the layer.
                        If gl_hit < Genkyou_Gl_lvl * 0.001 Then gl_kyo = Genkyou_Gl_lvl * 0.001 - gl_hit
                        If gl_kyo > wk_Cig_atu(ii) Then gl_kyo = wk_Cig_atu(ii)

                        If gl_kyo > 0 Then

                            If InStr(1, Slb_Glv, "拾わない") <> 0 Then

                            Else

                                gl_Zuryo = RSet(Format(gl_kyo, "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & " *"
                                gl_Zuryo_at = Trim_Keta(gl_kyo * Su_X0 * Su_Y0, 2)
                                gl_Zuryo_s = Format(gl_Zuryo_at * Val(bai), "0.00")
                                ' The material name is shortened only for the output line and
                                ' booking. The row's own value is not changed.
                                If gl_zai = "コンクリート" Then gl_zai = "ｺﾝｸﾘｰﾄ"
                                fil_pro = fil_pro & "    GL下" & FixStr(gl_zai, 6) & "：" & FixStr(gl_Zuryo, 23)
                                fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(gl_Zuryo_s, 8) & " m3"
                            End If

                        End If
                    End If

                    '--- Cigのﾃﾞｰﾀ出力
                    If Zuryo_at <> 0 Then
                        ' The layer total is booked only when it is nonzero, and its below-ground
                        ' part is booked together with it. Booking that part also sets koon_flg
                        ' and records the plan area and size text for the "床付け" line.
                        Call Out_Bui_Syuukei(Dankai, Kouz_moto, wk_Cig_ksy(ii), wk_Cig_kom(ii), "", wk_Cig_tk1(ii), wk_Cig_tk2(ii), wk_Cig_tan(ii), Zuryo_s, "2", "")
                        If gl_Zuryo_at <> 0 Then

                            If InStr(1, Slb_Glv, "拾わない") <> 0 Then

                            Else

                                Call Out_Bui_Syuukei(Dankai, Kouz_moto, "土工", "GL下数量", "", gl_zai, "", "m3", gl_Zuryo_s, "2", "")
                                koon_flg = True
                                toko_size = RSet(" ", 9) & "  " & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6)
                                toko_men = Trim_Keta(Su_X0 * Su_Y0, 2)
                            End If

                        End If
                        Call Output_Line(fil_pro)
                    End If

                    ' After the last row, if the underside of all layers is above the ground
                    ' level, the gap is written as "盛土". Example: Slb_iz 1.0, thickness 0.175,
                    ' layers 0.05 and 0.1, and ground 0 give a height of 0.675 times the area.
                    ' Writing this line clears koon_flg, so no "床付け" line follows it.
                    If ii = Cig_count Then
                        gl_mor = Slb_iz - Avar_th - All_Qcig_hit
                        If gl_mor > Genkyou_Gl_lvl * 0.001 Then
                            gl_kyo = gl_mor - Genkyou_Gl_lvl * 0.001
                        Else
                            gl_kyo = 0
                        End If
                        If gl_kyo > 0 Then

                            gl_Zuryo = RSet(Format(gl_kyo, "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & "  "
                            gl_Zuryo_at = Trim_Keta(gl_kyo * Su_X0 * Su_Y0, 2)
                            gl_Zuryo_s = Format(gl_Zuryo_at * Val(bai), "0.00")

                            fil_pro = "  " & FixStr("土工", 6) & " " & FixStr("盛土", 8) & " " & FixStr("総量", 11) & ": " & FixStr(gl_Zuryo, 30)
                            fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(gl_Zuryo_s, 8) & " m3"
                            Call Output_Line(fil_pro)

                            Call Out_Bui_Syuukei(Dankai, Kouz_moto, "土工", "盛土", "", "総量", "", "m3", gl_Zuryo_s, "2", "")

                            koon_flg = False
                        End If
                    End If

                    ' wk_Cig_ore gives a height for a strip around the perimeter, with area 2 ×
                    ' height × (short + long). Text with a "GL-" prefix is worked out only on the
                    ' storey named rc_sGl_nam; any other text is read as a number divided by 1000.
                    ' A height of 0 or less writes nothing.
                    If Len(Trim(wk_Cig_ore(ii))) > 0 Then
                        Dim GL_Z As Double
                        GL_Z = 0
                        If InStr(1, wk_Cig_ore(ii), "GL-") > 0 Then
                            If rc_vol_Z_nam(i_sou) = rc_sGl_nam Then
                                GL_Z = Val(Mid(wk_Cig_ore(ii), InStr(1, wk_Cig_ore(ii), "GL-") + 3)) / 1000

                                ' Example: Slb_Lvl 0, thickness 0.175, layers 0.15, d_SubGl 0.1
                                ' and "GL-500" (0.5) give 0 − 0.175 − 0.15 − (0.1 − 0.5) = 0.075.
                                GL_Z = Trim_Keta(Slb_Lvl - kou_su - All_Qcig_hit - (d_SubGl - GL_Z), 3)
                            End If
                        Else
                            GL_Z = Trim_Keta(Val(wk_Cig_ore(ii)) / 1000, 3)
                        End If

                        If GL_Z > 0 Then

                            Zuryo = RSet(Format(GL_Z, "0.000"), 6) & " * 2 * (" & RSet(Format(Su_X0, "0.00"), 6) & " +" & RSet(Format(Su_Y0, "0.00"), 6) & ") "
                            Zuryo_at = Trim_Keta(GL_Z * 2.0 * (Su_X0 + Su_Y0), 2)
                            Zuryo_s = Format(Zuryo_at * Val(bai), "0.00")

                            fil_pro = "  " & FixStr("地業", 6) & " " & Kou_tek & ": " & FixStr(Zuryo, 30)
                            fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " " & wk_Cig_tan(ii)


                            ' The perimeter strip is booked under the same layer names as the plan
                            ' area, told apart only by the " 垂直面" suffix on the second text.
                            If Len(Trim(wk_Cig_tk2(ii))) > 0 Then
                                wk_Cig_tk2(ii) = wk_Cig_tk2(ii) & " 垂直面"
                            Else
                                wk_Cig_tk2(ii) = "垂直面"
                            End If

                            Call Out_Bui_Syuukei(Dankai, Kouz_moto, wk_Cig_ksy(ii), wk_Cig_kom(ii), "", wk_Cig_tk1(ii), wk_Cig_tk2(ii), wk_Cig_tan(ii), Zuryo_s, "2", "")
                            Call Output_Line(fil_pro)

                        End If
                    End If

                End If
            Next

            ' Per slab kind in Kouz_moto, the Sj_tok_slb, Sj_tok_can and Sj_tok_f_s settings can
            ' turn off the "床付け" line.
            If Kouz_moto = "床" And Sj_tok_slb = "拾わない" Then
                koon_flg = False


            ElseIf Kouz_moto = "片持床" And Sj_tok_can = "拾わない" Then
                koon_flg = False


            ElseIf Kouz_moto = "底盤" And Sj_tok_f_s = "拾わない" Then
                koon_flg = False

            End If

            ' The area was kept when the layer's below-ground part was booked. Format to two
            ' decimals followed by CDbl fixes it before it is multiplied by bai.
            If koon_flg And toko_men > 0 Then
                Zuryo_at = CDbl(Format(toko_men, "0.00"))
                Zuryo_s = Format(Val(Zuryo_at) * Val(bai), "0.00")
                fil_pro = FixStr(" ", 83) & "床付け" & FixStr(" ", 1) & "：" & toko_size
                fil_pro = fil_pro & "  *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                Call Output_Line(fil_pro)

                Call Out_Bui_Syuukei(Dankai, Kouz_moto, "土工", "床付け", "", "つぼ･布堀部", "", "m2", Zuryo_s, "2", "")
            End If

KOZOU:
            ' KOZOU is also reached by the GoTo when there are no layers. For each slab kind, the
            ' Sj_kuu_ settings can turn off the empty-volume line below.
            Dim Not_Kuu_Flg As Boolean = True
            If Kouz_moto = "床" And Sj_kuu_slb = "拾わない" Then
                Not_Kuu_Flg = False
            ElseIf Kouz_moto = "片持床" And Sj_kuu_can = "拾わない" Then
                Not_Kuu_Flg = False
            ElseIf Kouz_moto = "底盤" And Sj_kuu_f_s = "拾わない" Then
                Not_Kuu_Flg = False
            End If

            If Not_Kuu_Flg = True Then
                ' Slb_Kuv containing "拾わない" also turns the line off, independently of the slab
                ' kind.
                If InStr(1, Slb_Kuv, "拾わない") <> 0 Then

                Else

                    Dim gl_kuu As Double
                    gl_kuu = 0.0#
                    ' Volume between the ground level and Slb_iz when the slab sits below ground.
                    ' Example: Slb_iz −0.5 and ground 0 give 0.5 × area.
                    If Slb_iz < Genkyou_Gl_lvl * 0.001 Then gl_kuu = Genkyou_Gl_lvl * 0.001 - Slb_iz
                    If gl_kuu > 0 Then
                        gl_Zuryo = RSet(Format(gl_kuu, "0.000"), 6) & " *" & RSet(Format(Su_X0, "0.00"), 6) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & "  "
                        gl_Zuryo_at = Trim_Keta(gl_kuu * Su_X0 * Su_Y0, 2)
                        gl_Zuryo_s = Format(gl_Zuryo_at * Val(bai), "0.00")

                        fil_pro = "  " & FixStr("土工", 6) & " " & FixStr("GL下数量", 8) & " " & FixStr("空m3", 11) & ": " & FixStr(gl_Zuryo, 30)
                        fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(gl_Zuryo_s, 8) & " m3"
                        Call Output_Line(fil_pro)

                        Call Out_Bui_Syuukei(Dankai, Kouz_moto, "土工", "GL下数量", "", "空m3", "", "m3", gl_Zuryo_s, "2", "")
                    End If
                End If
            End If


            ' No formwork is taken off when Rc_Calc_wak contains "拾わない".
            If InStr(1, Rc_Calc_wak, "拾わない") <> 0 Then

            Else
                ' A separator line is written only if the previous block set the flag.
                If keisen_Flg Then
                    Call Output_Line(Fuk_Line)
                    keisen_Flg = False
                End If

                Dim wak_bui As String
                Dim wak_tk2 As String

                Buzai_f = "型枠"
                ' Default form type and location. A non-blank fWak replaces them with its items 0,
                ' 2 and 3 after splitting on underscores.
                wk_uc = "普通型枠"
                wak_bui = "上部"
                wak_tk2 = ""
                If Len(Trim(fWak)) > 0 Then
                    ReDim wk_Item(max1)
                    Call Line_Analysis_IO_anderBar(fWak, wk_Item, max1)
                    wk_uc = wk_Item(0)
                    wak_bui = wk_Item(2)
                    wak_tk2 = wk_Item(3)
                End If
                ' The form type and location form the description column for every formwork line
                ' of this storey.
                Dim dankake As String = FixStr(wk_uc, 8) & " " & FixStr(wak_bui, 11)
                Zuryo = ""
                kou_su = 0
                Zuryo_s = ""
                ' The underside area is measured only when the slab has no layers (cig_flg False).
                If cig_flg Then
                    keisen_Flg = False
                Else
                    Zuryo = RSet(Format(Su_X0, "0.00"), 14) & " *" & RSet(Format(Su_Y0, "0.00"), 6) & " "
                    kou_su = Trim_Keta(Su_X0 * Su_Y0, 2)
                    Zuryo_s = Format(kou_su * Val(bai), "0.00")
                    fil_pro = "  " & FixStr(Buzai_f, 6) & " " & dankake & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                    Call Output_Line(fil_pro)
                    keisen_Flg = True

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, wk_uc, "", wak_bui, wak_tk2, "m2", Zuryo_s, "2", "")
                End If

                ' Edge forms use the unswapped lengths: L and R edges run along uc_y, U and D
                ' edges along uc_x. With code_xy "X", U and D use the mean thickness and L and R
                ' use At1; with "Y", the other way round.
                Dim Dou_men As Double = At1
                If InStr(1, Kwak_L, "拾う") <> 0 Then
                    If code_xy = "Y" Then
                        Dou_men = Avar_th
                    Else
                        Dou_men = At1
                    End If
                    Zuryo = RSet(Format(Dou_men, "0.000"), 6) & " *" & RSet(Format(uc_y, "0.00"), 6) & " "
                    kou_su = Trim_Keta(Dou_men * uc_y, 2)
                    Zuryo_s = Format(kou_su * Val(bai), "0.00")
                    fil_pro = "  " & FixStr(Buzai_f, 6) & " " & dankake & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                    Call Output_Line(fil_pro)
                    keisen_Flg = True

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, wk_uc, "", wak_bui, wak_tk2, "m2", Zuryo_s, "2", "")
                End If

                If InStr(1, Kwak_R, "拾う") <> 0 Then
                    If code_xy = "Y" Then
                        Dou_men = Avar_th
                    Else
                        Dou_men = At1
                    End If
                    Zuryo = RSet(Format(Dou_men, "0.000"), 6) & " *" & RSet(Format(uc_y, "0.00"), 6) & " "
                    kou_su = Trim_Keta(Dou_men * uc_y, 2)
                    Zuryo_s = Format(kou_su * Val(bai), "0.00")
                    fil_pro = "  " & FixStr(Buzai_f, 6) & " " & dankake & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                    Call Output_Line(fil_pro)
                    keisen_Flg = True

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, wk_uc, "", wak_bui, wak_tk2, "m2", Zuryo_s, "2", "")
                End If

                If InStr(1, Kwak_U, "拾う") <> 0 Then
                    If code_xy = "X" Then
                        Dou_men = Avar_th
                    Else
                        Dou_men = At1
                    End If
                    Zuryo = RSet(Format(Dou_men, "0.000"), 6) & " *" & RSet(Format(uc_x, "0.00"), 6) & " "
                    kou_su = Trim_Keta(Dou_men * uc_x, 2)
                    Zuryo_s = Format(kou_su * Val(bai), "0.00")
                    fil_pro = "  " & FixStr(Buzai_f, 6) & " " & dankake & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                    Call Output_Line(fil_pro)
                    keisen_Flg = True

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, wk_uc, "", wak_bui, wak_tk2, "m2", Zuryo_s, "2", "")
                End If

                If InStr(1, Kwak_D, "拾う") <> 0 Then
                    If code_xy = "X" Then
                        Dou_men = Avar_th
                    Else
                        Dou_men = At1
                    End If
                    Zuryo = RSet(Format(Dou_men, "0.000"), 6) & " *" & RSet(Format(uc_x, "0.00"), 6) & " "
                    kou_su = Trim_Keta(Dou_men * uc_x, 2)
                    Zuryo_s = Format(kou_su * Val(bai), "0.00")
                    fil_pro = "  " & FixStr(Buzai_f, 6) & " " & dankake & ": " & FixStr(Zuryo, 30)
                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Zuryo_s, 8) & " m2"
                    Call Output_Line(fil_pro)
                    keisen_Flg = True

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, Buzai_f, wk_uc, "", wak_bui, wak_tk2, "m2", Zuryo_s, "2", "")
                End If

            End If

            ' No bars are taken off when Rc_Calc_bar contains "拾わない", when the bar type is blank,
            ' or when it contains "無筋". Each of these cases moves straight to the next storey.
            If InStr(1, Rc_Calc_bar, "拾わない") <> 0 Then
                Continue For

            ElseIf Len(Trim(Slb_Rc_Typ)) <= 0 Then
                Continue For

            ElseIf InStr(1, Slb_Rc_Typ, "無筋") <> 0 Then
                Continue For

            End If

            ' Separates the bar block from the formwork lines written just before it.
            If keisen_Flg Then
                Call Output_Line(Fuk_Line)
            End If
            ' i_n selects the bar group. 0 and 1 are the top and bottom bars along the short span,
            ' 2 and 3 along the long span, 4 and 5 are the receiving groups, and 6 is a tip group
            ' for cantilevers only. Each pass sets the bar names, pitch, lengths and end
            ' specifications, then writes one output line.
            For i_n = 0 To 6

                Dim Bu_name As String
                Dim Teyubetu, Tuk1, Tanka_x, Tanka_y As String
                Dim Tuk_P, Men_U, Men_D As Double
                Dim Av_teate, Kariten_s As String
                Dim Av_x, Av_y As Double
                Dim TekeiL1, TekeiL2, TekeiL3 As String
                Dim Gir_nm1, Gir_nm2 As String
                Dim Tekei1, Tekei2 As String
                Dim Sig1, Sig2, Tel1, Tel2 As String

                Bu_name = ""
                Teyubetu = ""
                Tuk1 = ""
                Tanka_x = ""
                Tanka_y = ""
                Tuk_P = 0.0#
                Men_U = 0.0#
                Men_D = 0.0#
                Av_teate = ""
                Kariten_s = ""
                Av_x = 0.0#
                Av_y = 0.0#
                TekeiL1 = ""
                TekeiL2 = ""
                TekeiL3 = ""
                Gir_nm1 = ""
                Gir_nm2 = ""
                Tekei1 = ""
                Tekei2 = ""
                Sig1 = ""
                Sig2 = ""
                Tel1 = ""
                Tel2 = ""

                Select Case i_n
                    ' The end texts come from the setting group for the slab kind: "片持", "底盤", or
                    ' any other kind. The D and U girder end texts then replace them when they are
                    ' given.
                    Case 0, 4
                        If i_n = 4 Then
                            If InStr(1, Uke_kinX, "拾わない") <> 0 Then
                                Continue For
                            End If
                        End If

                        Bu_name = "短辺上"

                        Teyubetu = Slb_Bar_tuk0
                        Tuk1 = Slb_Bar_zxu1
                        Tanka_x = Slb_Bar_tuk1
                        Tanka_y = Slb_Bar_zxu2
                        Tuk_P = Val(Slb_Bar_tup) / 1000
                        Av_x = Slb_ucx
                        Av_y = Slb_ucy
                        TekeiL1 = Slb_Bar_jt_tu0
                        TekeiL2 = Slb_Bar_jt_tu1
                        TekeiL3 = Slb_Bar_jtl_tu

                        Gir_nm1 = Gnam_D
                        Gir_nm2 = Gnam_U

                        ' Cantilevers have no i_n = 4 pass. Their first end is At1 multiplied back
                        ' by 1000 and handed to Calc_Bar_Length as text.
                        If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                            If i_n = 4 Then
                                Continue For
                            End If

                            Tekei1 = CStr(At1 * 1000)
                            Tekei2 = Sj_tei_up_can
                            Sig1 = ""
                            Sig2 = Sj_sig_up_can
                            Tel1 = ""
                            Tel2 = Sj_tel_up_can
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_can
                            End If
                        ElseIf InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then

                            Tekei1 = Sj_tei_up_f_s
                            Tekei2 = Sj_tei_up_f_s
                            Sig1 = Sj_sig_up_f_s
                            Sig2 = Sj_sig_up_f_s
                            Tel1 = Sj_tel_up_f_s
                            Tel2 = Sj_tel_up_f_s
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_f_s
                            End If
                            ' For i_n = 4 the bar name becomes the setting bar, and the second
                            ' bar, its diameter text and the joint texts are cleared, so only one
                            ' bar kind is counted.
                            If i_n = 4 Then
                                Teyubetu = Sj_uke_f_s
                                Tuk1 = ""
                                Tanka_x = ""
                                Tanka_y = ""
                                TekeiL1 = ""
                                TekeiL2 = ""
                            End If
                        Else
                            Tekei1 = Sj_tei_up_slb
                            Tekei2 = Sj_tei_up_slb
                            Sig1 = Sj_sig_up_slb
                            Sig2 = Sj_sig_up_slb
                            Tel1 = Sj_tel_up_slb
                            Tel2 = Sj_tel_up_slb
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_slb
                            End If
                            If i_n = 4 Then
                                Teyubetu = Sj_uke_slb
                                Tuk1 = ""
                                Tanka_x = ""
                                Tanka_y = ""
                                TekeiL1 = ""
                                TekeiL2 = ""
                            End If
                        End If
                        ' The girder end texts, after the earlier rotation when code_xy is "X",
                        ' take precedence over the setting values.
                        If Len(Trim(Gteu_D)) > 0 Then
                            Tekei1 = Gteu_D
                        End If
                        If Len(Trim(Gteu_U)) > 0 Then
                            Tekei2 = Gteu_U
                        End If

                    Case 1
                        ' Single-layer slabs ("シングル") have no bottom bars along the short span.
                        If InStr(1, Slb_Rc_Typ, "シングル") <> 0 Then
                            Continue For
                        End If

                        Bu_name = "短辺下"

                        Teyubetu = Slb_Bar_tdk0
                        Tuk1 = Slb_Bar_zxd1
                        Tanka_x = Slb_Bar_tdk1
                        Tanka_y = Slb_Bar_zxd2
                        Tuk_P = Val(Slb_Bar_tdp) / 1000
                        Av_x = Slb_ucx
                        Av_y = Slb_ucy
                        TekeiL1 = Slb_Bar_jt_td0
                        TekeiL2 = Slb_Bar_jt_td1
                        TekeiL3 = Slb_Bar_jtl_td

                        Gir_nm1 = Gnam_D
                        Gir_nm2 = Gnam_U

                        ' Bottom bars of cantilevers get a first end of "0" and no anchorage or
                        ' extra ends.
                        If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                            Tekei1 = "0"
                            Tekei2 = Sj_tei_dn_can
                            Sig1 = ""
                            Sig2 = ""
                            Tel1 = ""
                            Tel2 = ""
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_can
                            End If
                        ElseIf InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then
                            Tekei1 = Sj_tei_dn_f_s
                            Tekei2 = Sj_tei_dn_f_s
                            Sig1 = Sj_sig_dn_f_s
                            Sig2 = Sj_sig_dn_f_s
                            Tel1 = Sj_tel_dn_f_s
                            Tel2 = Sj_tel_dn_f_s
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_f_s
                            End If
                        Else
                            Tekei1 = Sj_tei_dn_slb
                            Tekei2 = Sj_tei_dn_slb
                            Sig1 = ""
                            Sig2 = ""
                            Tel1 = ""
                            Tel2 = ""
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_slb
                            End If
                        End If
                        If Len(Trim(Gted_D)) > 0 Then
                            Tekei1 = Gted_D
                        End If
                        If Len(Trim(Gted_U)) > 0 Then
                            Tekei2 = Gted_U
                        End If

                    ' For groups 2, 5 and 6 the bar runs along Slb_ucy and the count is taken
                    ' across Slb_ucx.
                    Case 2, 5, 6
                        If i_n = 5 Then
                            If InStr(1, Uke_kinY, "拾わない") <> 0 Then
                                Continue For
                            End If
                        End If

                        Bu_name = "長辺上"

                        Teyubetu = Slb_Bar_cuk0
                        Tuk1 = Slb_Bar_zyu1
                        Tanka_x = Slb_Bar_cuk1
                        Tanka_y = Slb_Bar_zyu2
                        Tuk_P = Val(Slb_Bar_cup) / 1000
                        Av_x = Slb_ucy
                        Av_y = Slb_ucx
                        TekeiL1 = Slb_Bar_jt_cu0
                        TekeiL2 = Slb_Bar_jt_cu1
                        TekeiL3 = Slb_Bar_jtl_cu

                        Gir_nm1 = Gnam_L
                        Gir_nm2 = Gnam_R

                        If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                            Tekei1 = Sj_tei_up_can
                            Tekei2 = Sj_tei_up_can
                            Sig1 = Sj_sig_up_can
                            Sig2 = Sj_sig_up_can
                            Tel1 = Sj_tel_up_can
                            Tel2 = Sj_tel_up_can

                            If i_n = 5 Then
                                Teyubetu = Sj_uke_can
                                Tuk1 = ""
                                Tanka_x = ""
                                Tanka_y = ""
                                TekeiL1 = ""
                                TekeiL2 = ""

                                ' Cantilever base receiving bars use Sj_uke_can2 when Slb_ucx
                                ' exceeds 1, and Slb_Bar_kho_k, with its own diameter and joint
                                ' texts, when that text is longer than one character.
                                If Slb_ucx > 1 Then
                                    Teyubetu = Sj_uke_can2
                                End If

                                ' The later test wins, so a Slb_Bar_kho_k text of two or more
                                ' characters replaces Sj_uke_can2.
                                If Len(Trim(Slb_Bar_kho_k)) > 1 Then
                                    Teyubetu = Slb_Bar_kho_k
                                    Tuk1 = Slb_Bar_kho_z
                                    TekeiL1 = Slb_Bar_kho_jt
                                    TekeiL3 = Slb_Bar_kho_jtl
                                End If

                            ElseIf i_n = 6 Then
                                ' The tip group takes its bar from Slb_Bar_sho_k only when that
                                ' text is longer than one character; otherwise the long-span top
                                ' values are kept.
                                If Len(Trim(Slb_Bar_sho_k)) > 1 Then
                                    Teyubetu = Slb_Bar_sho_k
                                    Tuk1 = Slb_Bar_sho_z
                                    TekeiL1 = Slb_Bar_sho_jt
                                    TekeiL3 = Slb_Bar_sho_jtl
                                End If
                            End If
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_can
                            End If

                        ElseIf InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then
                            ' "底盤" slabs have no i_n = 6 pass.
                            If i_n = 6 Then
                                Continue For
                            End If
                            Tekei1 = Sj_tei_up_f_s
                            Tekei2 = Sj_tei_up_f_s
                            Sig1 = Sj_sig_up_f_s
                            Sig2 = Sj_sig_up_f_s
                            Tel1 = Sj_tel_up_f_s
                            Tel2 = Sj_tel_up_f_s
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_f_s
                            End If
                            If i_n = 5 Then

                                Teyubetu = Sj_uke_f_s
                                Tuk1 = ""
                                Tanka_x = ""
                                Tanka_y = ""
                                TekeiL1 = ""
                                TekeiL2 = ""
                            End If

                        Else
                            Tekei1 = Sj_tei_up_slb
                            Tekei2 = Sj_tei_up_slb
                            Sig1 = Sj_sig_up_slb
                            Sig2 = Sj_sig_up_slb
                            Tel1 = Sj_tel_up_slb
                            Tel2 = Sj_tel_up_slb
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_slb
                            End If

                            If i_n = 5 Then
                                Teyubetu = Sj_uke_slb
                                Tuk1 = ""
                                Tanka_x = ""
                                Tanka_y = ""
                                TekeiL1 = ""
                                TekeiL2 = ""
                            End If
                        End If

                        ' The long-span groups take their end texts from the L and R sides of the
                        ' girder data.
                        If Len(Trim(Gteu_L)) > 0 Then
                            Tekei1 = Gteu_L
                        End If

                        If Len(Trim(Gteu_R)) > 0 Then
                            Tekei2 = Gteu_R
                        End If

                    Case 3

                        Bu_name = "長辺下"

                        ' For single-layer slabs this jumps straight to NEXT_SOU. Groups 4, 5 and
                        ' 6 and the reinforcement rows are therefore not run for this storey
                        ' either.
                        If InStr(1, Slb_Rc_Typ, "シングル") <> 0 Then
                            GoTo NEXT_SOU
                        End If

                        Teyubetu = Slb_Bar_cdk0
                        Tuk1 = Slb_Bar_zyd1
                        Tanka_x = Slb_Bar_cdk1
                        Tanka_y = Slb_Bar_zyd2
                        Tuk_P = Val(Slb_Bar_cdp) / 1000
                        Av_x = Slb_ucy
                        Av_y = Slb_ucx
                        TekeiL1 = Slb_Bar_jt_cd0
                        TekeiL2 = Slb_Bar_jt_cd1
                        TekeiL3 = Slb_Bar_jtl_cd

                        Gir_nm1 = Gnam_L
                        Gir_nm2 = Gnam_R

                        If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                            Tekei1 = Sj_tei_dn_can
                            Tekei2 = Sj_tei_dn_can
                            Sig1 = ""
                            Sig2 = ""
                            Tel1 = ""
                            Tel2 = ""
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_can
                            End If
                        ElseIf InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then
                            Tekei1 = Sj_tei_dn_f_s
                            Tekei2 = Sj_tei_dn_f_s
                            Sig1 = Sj_sig_dn_f_s
                            Sig2 = Sj_sig_dn_f_s
                            Tel1 = Sj_tel_dn_f_s
                            Tel2 = Sj_tel_dn_f_s
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_f_s
                            End If
                        Else
                            Tekei1 = Sj_tei_dn_slb
                            Tekei2 = Sj_tei_dn_slb
                            Sig1 = ""
                            Sig2 = ""
                            Tel1 = ""
                            Tel2 = ""
                            If Len(Trim(TekeiL3)) <= 0 Then
                                TekeiL3 = Sj_jtl_slb
                            End If
                        End If

                        If Len(Trim(Gted_L)) > 0 Then
                            Tekei1 = Gted_L
                        End If
                        If Len(Trim(Gted_R)) > 0 Then
                            Tekei2 = Gted_R
                        End If

                End Select

                ' Whatever the earlier case did, i_n = 6 goes on only for cantilevers.
                If i_n = 6 Then
                    If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then

                    Else
                        Continue For
                    End If
                End If

                ' A second bar name longer than one character gives two sub-passes, which split
                ' the bar count between the two bar kinds.
                wk_i = 0
                If Len(Trim(Tanka_x)) > 1 Then
                    wk_i = 1
                End If

                fil_pro = ""
                For i_uc = 0 To wk_i

                    Dim barN_str As String = ""
                    Dim barP_a As Double = 0.0#
                    Dim bar_keis As String = ""
                    Dim KeisenL2 As String = ""
                    Dim KeisenL1 As String = ""
                    Dim tfuzai As String = ""

                    Select Case i_uc
                        Case 0
                            barN_str = Teyubetu
                            bar_keis = Tuk1
                            KeisenL1 = Tuk1
                            tfuzai = TekeiL1

                        Case 1
                            barN_str = Tanka_x
                            bar_keis = Tanka_y
                            KeisenL1 = Tanka_y
                            tfuzai = TekeiL2
                    End Select

                    ' A bar name of one character or less counts as absent, and its sub-pass is
                    ' skipped.
                    If Len(Trim(barN_str)) <= 1 Then Continue For

                    Call Get_Mas_Bar_kei(barN_str, barP_a, err_mas) '径･断面積の取得


                    ' The diameter text and joint type default from steelBar_za_kyo, taken from
                    ' rows 3 and 6 of the first column whose row 4 equals the bar name.
                    If Len(Trim(bar_keis)) <= 0 Then
                        For j As Short = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, j) = barN_str Then
                                bar_keis = steelBar_za_kyo(3, j)
                                Exit For
                            End If
                        Next
                    End If
                    If Len(Trim(KeisenL2)) <= 0 Then
                        For j As Short = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, j) = barN_str Then
                                KeisenL2 = steelBar_za_kyo(6, j)
                                Exit For
                            End If
                        Next
                    End If

                    ' Values given in the record replace those defaults, and a joint type that is
                    ' still blank becomes "重ね継手".
                    If Len(Trim(KeisenL1)) > 0 Then
                        bar_keis = KeisenL1
                    End If

                    If Len(Trim(tfuzai)) > 0 Then
                        KeisenL2 = tfuzai
                    End If
                    If Len(Trim(KeisenL2)) <= 0 Then KeisenL2 = "重ね継手"

                    Dim maele As String = ""
                    Dim teele As String = ""
                    ' End lengths come from Sig1 and Sig2 through Calc_Bar_Length, written into
                    ' maele and teele. A blank text leaves that end at "".
                    If Len(Trim(Sig1)) > 0 Then
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Sig1, Slb_Rc_Koz, Mas_v, maele, err_mas)
                    End If
                    If Len(Trim(Sig2)) > 0 Then
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Sig2, Slb_Rc_Koz, Mas_v, teele, err_mas)
                    End If

                    Dim mafuka As String = ""
                    Dim temafuka As String = ""
                    Dim teafuka As String = ""
                    Dim Afuka As String = ""
                    ' For the top bars of groups 0 and 2, each end is raised to at least half of
                    ' its side's girder width Gir_Rc_Bb(0)/1000. ele_W is stored back into the
                    ' string under Option Strict Off.
                    If i_n = 0 Or i_n = 2 Then
                        If Len(Trim(Gir_nm1)) > 0 Then
                            Call Gir_Ele_Get(Gir_nm1, "", Gir_nm1, Gir_flg)
                            Dim ele_W As Double = Val(Gir_Rc_Bb(0)) / 1000 / 2
                            If ele_W > Val(maele) Then
                                maele = ele_W
                            End If

                        End If

                        If Len(Trim(Gir_nm2)) > 0 Then
                            Call Gir_Ele_Get(Gir_nm2, "", Gir_nm2, Gir_flg)
                            Dim ele_W As Double = Val(Gir_Rc_Bb(0)) / 1000 / 2
                            If ele_W > Val(teele) Then
                                teele = ele_W
                            End If
                        End If

                        ' With Kariten_s "90", Set_Bar_Fuk_R gives mafuka, which is turned into
                        ' the length temafuka. Tel1 and Tel2 add teafuka and Afuka.
                        Kariten_s = "90"
                        Call Set_Bar_Fuk_R(barN_str, barP_a, bar_keis, Kariten_s, mafuka, err_mas)

                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, mafuka, Slb_Rc_Koz, Mas_v, temafuka, err_mas)
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Tel1, Slb_Rc_Koz, Mas_v, teafuka, err_mas)
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Tel2, Slb_Rc_Koz, Mas_v, Afuka, err_mas)

                    End If
                    ' For bottom bars of "底盤" slabs, a Sj_sig_dn_f_s of the form "a/b" raises each
                    ' end to at least girder width × a/b. Example: "1/2" with a width of 600 gives
                    ' 0.3. When b is 0, the factor stays 0.
                    If InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then

                        If (i_n = 1 Or i_n = 3) Then
                            Dim hensa_su1 As Double = 0
                            If InStr(1, Sj_sig_dn_f_s, "/") <> 0 Then

                                Dim siki_1 As Double = Val(Mid(Sj_sig_dn_f_s, 1, InStr(1, Sj_sig_dn_f_s, "/") - 1))
                                Dim siji_2 As Double = Val(Mid(Sj_sig_dn_f_s, InStr(1, Sj_sig_dn_f_s, "/") + 1))
                                Dim hensa_su2 As Double
                                If siji_2 <> 0 Then
                                    hensa_su2 = siki_1 / siji_2
                                End If
                                If Len(Trim(Gir_nm1)) > 0 Then
                                    Call Gir_Ele_Get(Gir_nm1, "", Gir_nm1, Gir_flg)
                                    Dim ele_W As Double = Val(Gir_Rc_Bb(0)) / 1000 * hensa_su2
                                    If ele_W > Val(maele) Then
                                        maele = ele_W
                                    End If

                                End If

                                If Len(Trim(Gir_nm2)) > 0 Then
                                    Call Gir_Ele_Get(Gir_nm2, "", Gir_nm2, Gir_flg)
                                    Dim ele_W As Double = Val(Gir_Rc_Bb(0)) / 1000 * hensa_su2
                                    If ele_W > Val(teele) Then
                                        teele = ele_W
                                    End If
                                End If

                            End If
                            ' Both extra end lengths are then taken from Sj_tel_dn_f_s.
                            Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Sj_tel_dn_f_s, Slb_Rc_Koz, Mas_v, teafuka, err_mas)
                            Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Sj_tel_dn_f_s, Slb_Rc_Koz, Mas_v, Afuka, err_mas)
                        End If
                    End If

                    ' End sums: anchorage plus temafuka plus the extra length. A given Tekei1 or
                    ' Tekei2 replaces the whole sum at that end.
                    Dim T_Bar_L As Double = 0.0#
                    T_Bar_L = Val(maele) + Val(temafuka) + Val(teafuka)

                    Dim Ta_Bar_L As Double = 0.0#
                    Ta_Bar_L = Val(teele) + Val(temafuka) + Val(Afuka)

                    Dim tenaga As String = ""
                    If Len(Trim(Tekei1)) > 0 Then
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Tekei1, Slb_Rc_Koz, Mas_v, tenaga, err_mas)
                        T_Bar_L = Val(tenaga)
                    End If

                    If Len(Trim(Tekei2)) > 0 Then
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, Tekei2, Slb_Rc_Koz, Mas_v, tenaga, err_mas)
                        Ta_Bar_L = Val(tenaga)
                    End If

                    Dim aru_L As Double
                    ' aru_L is the full bar length, used only to count joints.
                    aru_L = T_Bar_L + Av_x + Ta_Bar_L


                    '梁のみでの計算
                    Dim Ashi_su As Double = 0
                    ' Joints are counted from the bar length: one every 6 when the scaled diameter
                    ' is 13 or less, otherwise one every 7, truncated. Example: 13.4 gives
                    ' Int(2.23) = 2 at 13 or less, and Int(1.91) = 1 above.
                    Dim dia_bar As Double
                    dia_bar = barP_a * 1000
                    If dia_bar <= 13 Then
                        Ashi_su = Int(aru_L / 6)
                    Else
                        Ashi_su = Int(aru_L / 7)
                    End If

                    ' When Slb_Sas contains "上" for a top group, or "下" for a bottom group, joints
                    ' are counted from the run Av_x alone, plus 2.
                    If i_n = 0 Or i_n = 2 Or i_n = 4 Or i_n = 5 Or i_n = 6 Then
                        If InStr(1, Slb_Sas, "上") <> 0 Then
                            aru_L = Av_x
                            Ashi_su = 0
                            Dim dia_bar2 As Double
                            dia_bar2 = barP_a * 1000
                            If dia_bar2 <= 13 Then
                                Ashi_su = Int(aru_L / 6)
                            Else
                                Ashi_su = Int(aru_L / 7)
                            End If
                            Ashi_su = Ashi_su + 2
                        End If
                    End If

                    If i_n = 1 Or i_n = 3 Then
                        If InStr(1, Slb_Sas, "下") <> 0 Then
                            aru_L = Av_x
                            Ashi_su = 0
                            Dim dia_bar3 As Double
                            dia_bar3 = barP_a * 1000
                            If dia_bar3 <= 13 Then
                                Ashi_su = Int(aru_L / 6)
                            Else
                                Ashi_su = Int(aru_L / 7)
                            End If
                            Ashi_su = Ashi_su + 2
                        End If
                    End If

                    ' Lap length is the TekeiL3 length times the number of joints. For "圧接" or
                    ' "機械" joint types, the lap length is dropped and the joints are counted
                    ' instead.
                    Dim tsugi_kasyo As Double = 0
                    Dim minaga As String
                    If Ashi_su > 0 Then
                        minaga = ""
                        Call Calc_Bar_Length(barN_str, bar_keis, barP_a, TekeiL3, Slb_Rc_Koz, Mas_v, minaga, err_mas)
                        tsugi_kasyo = Val(minaga) * Ashi_su
                    End If
                    Dim tugite_su As Double = 0
                    If InStr(1, KeisenL2, "圧接") <> 0 Or InStr(1, KeisenL2, "機械") <> 0 Then
                        tsugi_kasyo = 0

                        tugite_su = Ashi_su
                    End If

                    Dim HBarP_a As Integer = 0
                    ' The bar count comes from Pit2Hon using the pitch over the cross length. A
                    ' pitch of 0 or less stops the whole record, including storeys not yet done.
                    If Tuk_P > 0 Then
                        HBarP_a = Pit2Hon(Tuk_P, Av_y)
                    Else
                        err_string = "err: ｽﾗﾌﾞ配筋ピッチが ｾﾞﾛ 以下です。◆区分:" & no & "  符号:" & fug
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit Sub
                    End If

                    ' The extra groups use fixed counts: 2 per group, except cantilever base bars,
                    ' which use Slb_Bar_kho_n (1 when that is not positive), and tip bars, which
                    ' use Slb_Bar_sho_n.
                    If i_n = 4 Or i_n = 5 Or i_n = 6 Then
                        HBarP_a = 2
                        Select Case i_n
                            Case 4
                                Bu_name = "短辺受筋"
                            Case 5
                                Bu_name = "長辺受筋"
                                If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                                    Bu_name = "基端受筋"
                                    If Val(Slb_Bar_kho_n) > 0 Then
                                        HBarP_a = Val(Slb_Bar_kho_n)
                                    Else
                                        HBarP_a = 1
                                    End If
                                End If
                            Case 6
                                Bu_name = "先端補強"
                                HBarP_a = Val(Slb_Bar_sho_n)
                        End Select
                    End If

                    ' With two bar kinds the count is halved: the first kind gets Trim_Keta(n/2,
                    ' 0) and the second ToRoundDn(n/2, 0). Example: a count of 15 passes 7.5 to
                    ' both.
                    If wk_i = 1 Then
                        If i_uc = 0 Then
                            HBarP_a = Trim_Keta(HBarP_a / 2, 0)
                        Else
                            HBarP_a = ToRoundDn((HBarP_a / 2), 0)
                        End If
                    End If

                    ' When tip bars exist, the long-span groups of a cantilever lose one bar.
                    If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                        If i_n = 2 Or i_n = 3 Then
                            If Val(Slb_Bar_sho_n) > 0 Then
                                HBarP_a = HBarP_a - 1
                            End If
                        End If
                    End If


                    Dim youket_a As String = ""

                    fil_pro = fil_pro & "  " & FixStr(Bu_name, 6) & " " & FixStr(barN_str, 4) & " " & FixStr(bar_keis, 6) & ":"
                    Dim tek_s1, tek_s2, tek_s3 As String
                    tek_s1 = Format(T_Bar_L, "0.00")
                    tek_s2 = Format(Ta_Bar_L, "0.00")
                    tek_s3 = Format(Av_x, "0.00")
                    Dim fuk_s4 As String = Format(tsugi_kasyo, "0.00")

                    fil_pro = fil_pro & "(" & RSet(tek_s1, 5) & "+" & RSet(tek_s3, 6) & "+" & RSet(tek_s2, 5) & "+" & RSet(fuk_s4, 5) & ")*" & RSet(HBarP_a, 4)

                    ' Total length is (end1 + run + laps + end2) × count, passed through Trim_Keta
                    ' with 2, then multiplied by bai. Example: (0.3 + 5.5 + 0 + 0.3) × 28 = 170.8
                    ' before Trim_Keta.
                    Dim buef As Double
                    buef = (T_Bar_L + Av_x + tsugi_kasyo + Ta_Bar_L) * Val(HBarP_a)
                    youket_a = Format(Trim_Keta(buef, 2), "0.00")
                    Dim Qu_in As String
                    Qu_in = Format(Val(youket_a) * Val(bai), "0.00")

                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Qu_in, 8) & " m"

                    ' Bars are booked by diameter text and bar name, so equal bars from different
                    ' groups and storeys share a total.
                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, "鉄筋", "異形鉄筋", bar_keis, barN_str, "", "m", Qu_in, "2", "鉄筋数量")


                    ' Joint total is joints per bar × bars × bai, formatted to one decimal.
                    If tugite_su > 0 Then

                        Dim Qt_in As String
                        Qt_in = Format(tugite_su * Val(HBarP_a) * Val(bai), "0.0")

                        fil_pro = fil_pro & "   " & Trim(KeisenL2) & " " & FixStr(barN_str, 7) & ":" & RSet(tugite_su, 5) & " *" & RSet(HBarP_a, 4)
                        fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Qt_in, 5) & " か所"

                        Call Out_Bui_Syuukei(Dankai, Kouz_moto, "鉄筋", KeisenL2, "", barN_str, "", "か所", Qt_in, "1", "鉄筋継手")


                    End If
                Next
                ' One output line is written per group, and it holds both sub-passes.
                Call Output_Line(fil_pro)

            Next

            ' A reinforcement row counts when its count is positive and its bar name is longer
            ' than one character. Rows 0 and 1 run along Slb_ucx and rows 2 and 3 along Slb_ucy,
            ' after the earlier swap.
            For i_n = 0 To 3
                If Hok_n(i_n) > 0 And Len(Trim(Hok_k(i_n))) > 1 Then
                    Dim HokyonBarN As String = Hok_k(i_n)
                    Dim HokyonBarP As Double = 0
                    Call Get_Mas_Bar_kei(HokyonBarN, HokyonBarP, err_mas)
                    Dim HokyonKeisen As String = ""
                    If Len(Trim(HokyonKeisen)) <= 0 Then
                        For j As Short = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, j) = HokyonBarN Then
                                HokyonKeisen = steelBar_za_kyo(3, j)
                                Exit For
                            End If
                        Next
                    End If
                    Dim HokyonKeisenL2 As String = ""
                    If Len(Trim(HokyonKeisenL2)) <= 0 Then
                        For j As Short = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, j) = HokyonBarN Then
                                HokyonKeisenL2 = steelBar_za_kyo(6, j)
                                Exit For
                            End If
                        Next
                    End If
                    ' Both end lengths come from the row's own texts, through Calc_Bar_Length.
                    Dim maele As String = ""
                    Dim mafuka As String = ""
                    Call Calc_Bar_Length(HokyonBarN, HokyonKeisen, HokyonBarP, Hok_tei(i_n), Slb_Rc_Koz, Mas_v, maele, err_mas)
                    Call Calc_Bar_Length(HokyonBarN, HokyonKeisen, HokyonBarP, Hok_tej(i_n), Slb_Rc_Koz, Mas_v, mafuka, err_mas)

                    Dim Tuk_flg As String = ""
                    Dim ruigi_L As Double = 0
                    Select Case i_n
                        Case 0, 1
                            Tuk_flg = "短辺補強"
                            ruigi_L = Slb_ucx
                        Case 2, 3
                            Tuk_flg = "長辺補強"
                            ruigi_L = Slb_ucy
                    End Select
                    Dim HotyonL1 As Double
                    HotyonL1 = Val(maele) + ruigi_L + Val(mafuka)
                    Dim Hon_nam As Double = 0.0#
                    Dim hon_suu As Double = 0
                    Dim dia_bar As Double
                    dia_bar = HokyonBarP * 1000
                    ' Joints follow the same rule as the main bars: one every 6 at a scaled
                    ' diameter of 13 or less, otherwise every 7.
                    If dia_bar <= 13 Then
                        hon_suu = Int(HotyonL1 / 6)
                    Else
                        hon_suu = Int(HotyonL1 / 7)
                    End If

                    Dim HotyonL2 As Double = 0
                    Dim HotyonL3 As String = ""
                    ' The lap length comes from the Sj_jtl_ setting for the slab kind.
                    If InStr(1, Slb_Rc_Koz, "片持") <> 0 Then
                        '片持の場合
                        HotyonL3 = Sj_jtl_can
                    ElseIf InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then
                        '底盤の場合
                        HotyonL3 = Sj_jtl_f_s
                    Else
                        HotyonL3 = Sj_jtl_slb
                    End If
                    If hon_suu > 0 Then
                        Dim Khon_nm As String = ""
                        Call Calc_Bar_Length(HokyonBarN, HokyonKeisen, HokyonBarP, HotyonL3, Slb_Rc_Koz, Mas_v, Khon_nm, err_mas)
                        HotyonL2 = Val(Khon_nm) * hon_suu
                    End If

                    Dim Tegite_su As Double = 0
                    ' For "圧接" or "機械" joint types, the lap length is dropped and the joints are
                    ' counted instead.
                    If InStr(1, HokyonKeisenL2, "圧接") <> 0 Or InStr(1, HokyonKeisenL2, "機械") <> 0 Then
                        HotyonL2 = 0
                        Tegite_su = hon_suu
                    End If

                    Dim Hokuou As String
                    Hokuou = Hok_n(i_n)
                    Dim Hokuou_a As String = ""


                    fil_pro = "  " & FixStr(Tuk_flg, 6) & " " & FixStr(HokyonBarN, 4) & " " & FixStr(HokyonKeisen, 6) & ":"
                    Dim uf_s1, uf_s2, uf_s3, uf_s4 As String
                    uf_s1 = Format(Val(maele), "0.00")
                    uf_s2 = Format(Val(mafuka), "0.00")
                    uf_s3 = Format(ruigi_L, "0.00")
                    uf_s4 = Format(HotyonL2, "0.00")

                    fil_pro = fil_pro & "(" & RSet(uf_s1, 5) & "+" & RSet(uf_s3, 6) & "+" & RSet(uf_s2, 5) & "+" & RSet(uf_s4, 5) & ")*" & RSet(Hok_n(i_n), 4)
                    ' Total is (end1 + run + laps + end2) × the row count, through Trim_Keta with
                    ' 2, then multiplied by bai.
                    Hon_nam = (Val(maele) + ruigi_L + HotyonL2 + Val(mafuka)) * Hok_n(i_n)
                    Hokuou_a = Format(Trim_Keta(Hon_nam, 2), "0.00")
                    Dim Berikin As String
                    Berikin = Format(Val(Hokuou_a) * Val(bai), "0.00")

                    fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Berikin, 8) & " m"

                    Call Out_Bui_Syuukei(Dankai, Kouz_moto, "鉄筋", "異形鉄筋", HokyonKeisen, HokyonBarN, "", "m", Berikin, "2", "鉄筋数量")
                    If Tegite_su > 0 Then

                        Dim Tegiten_s As String
                        Tegiten_s = Format(Tegite_su * Val(Hokuou) * Val(bai), "0.0")

                        fil_pro = fil_pro & "   " & Trim(HokyonKeisenL2) & " " & FixStr(HokyonBarN, 7) & ":" & RSet(Tegite_su, 5) & " *" & RSet(Hokuou, 4)
                        fil_pro = fil_pro & " *" & RSet(bai, 3) & " =" & RSet(Tegiten_s, 5) & " か所"

                        Call Out_Bui_Syuukei(Dankai, Kouz_moto, "鉄筋", HokyonKeisenL2, "", HokyonBarN, "", "か所", Tegiten_s, "1", "鉄筋継手")
                    End If
                    Call Output_Line(fil_pro)
                End If
            Next i_n

' Target of the jump taken from the single-layer case of group 3.
NEXT_SOU:
        Next i_sou


    End Sub
    ''' <summary>
    ''' Loads the layer rows for In_no from a temporary file under Data_Dir whose name includes
    ''' Set_Ident_Code(In_no). The file is read twice: the first pass counts rows whose item 1 is
    ''' "データ", and the second pass, after the arrays are sized, fills them in file order.
    ''' </summary>
    Private Sub Cig_Data_Get(ByVal In_no As String)

        Dim cig_max1 As Short = 20
        '配列の初期化
        Cig_count = 0
        ReDim wk_Cig_ksy(Cig_count)
        ReDim wk_Cig_kom(Cig_count)
        ReDim wk_Cig_tk1(Cig_count)
        ReDim wk_Cig_tk2(Cig_count)
        ReDim wk_Cig_tan(Cig_count)
        ReDim wk_Cig_atu(Cig_count)
        ReDim wk_Cig_ore(Cig_count)

        Dim CigFile_Add As String
        Dim strLine As String
        Dim wk_Item(cig_max1) As Object
        Dim wk_Kbn As String
        Dim i_Item As Short

        If Len(Trim(In_no)) <= 0 Then Exit Sub
        ' Rows are read with up to 20 items each, through Line_Analysis_IO.
        CigFile_Add = Data_Dir & "\Temp\Cig_Ele_" & Set_Ident_Code(In_no) & ".tmp"
        If Len(Dir(CigFile_Add)) <= 0 Then Exit Sub
        If FileLen(CigFile_Add) <= 0 Then Exit Sub

        FileOpen(201, CigFile_Add, OpenMode.Input)

        wk_Kbn = ""
        strLine = ""
        i_Item = 0

        Do While Not EOF(201)
            strLine = LineInput(201)
            ReDim wk_Item(cig_max1)
            Call Line_Analysis_IO(strLine, wk_Item, cig_max1)
            wk_Kbn = wk_Item(1)

            If wk_Kbn <> "データ" Then

            Else
                Cig_count = Cig_count + 1

            End If
        Loop
        ' The count becomes an upper bound: 3 rows give Cig_count 2 and arrays indexed 0 to 2.
        ' With no data rows, the file is closed and the single empty row stays.
        If Cig_count >= 1 Then
            Cig_count = Cig_count - 1
        Else
            FileClose(201)
            Exit Sub
        End If
        ReDim wk_Cig_ksy(Cig_count)
        ReDim wk_Cig_kom(Cig_count)
        ReDim wk_Cig_tk1(Cig_count)
        ReDim wk_Cig_tk2(Cig_count)
        ReDim wk_Cig_tan(Cig_count)
        ReDim wk_Cig_atu(Cig_count)
        ReDim wk_Cig_ore(Cig_count)

        Dim ii As Integer = 0
        ' Seek back to position 1, so that the second pass re-reads the file from its first line.
        Seek(201, 1)
        Do While Not EOF(201)

            strLine = LineInput(201)
            ReDim wk_Item(cig_max1)
            Call Line_Analysis_IO(strLine, wk_Item, cig_max1)

            wk_Kbn = wk_Item(1)

            If wk_Kbn <> "データ" Then

            Else

                ' Only "データ" rows are stored, in file order. Item 4 is not used, and the thickness
                ' in item 8 is divided by 1000 like every other length.
                wk_Cig_ksy(ii) = wk_Item(2)
                wk_Cig_kom(ii) = wk_Item(3)
                wk_Cig_tk1(ii) = wk_Item(5)
                wk_Cig_tk2(ii) = wk_Item(6)
                wk_Cig_tan(ii) = wk_Item(7)
                wk_Cig_atu(ii) = Val(wk_Item(8)) / 1000
                wk_Cig_ore(ii) = wk_Item(9)
                ii = ii + 1

            End If
        Loop

        FileClose(201)

    End Sub
End Module
