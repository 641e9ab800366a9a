''' <summary>
''' Draws a list sheet of foundations. It reads a layout file of keyed records into module fields
''' and scales the spacing and text sizes by the drawing scale. It then draws the sheet frame and
''' lays out, in a grid of rows and columns, one elevation section and one plan for each filled grid
''' cell. Drawing_Fnd_Lst fixes the order of work: Fnd_Rei_Get must fill f_u, b_z and the size
''' fields before they are scaled, and Draw_List_Waku reads them after that. For each cell
''' Draw_List_Waku calls Fnd_Ele_Get and reads the shared Fnd_* values, and Calc_Fnd_Plan turns pile
''' count, pitch and edge distances into the plan outline and the pile centres. Every shape goes to
''' Put_Draw_Element, Put_Draw_Element_Text or Draw_Dimension_Line2, tagged with a name such as
''' "ｺﾝｸﾘｰﾄ", "主筋" or "STP".
''' </summary>
Module Module_Drawing_Fnd_Lst
    ''' <summary>
    ''' tok1 and tok2 hold the first and second values of the "特記事項" record. Each one is drawn to
    ''' the right of the title box, but only when it is not blank after trimming. They start as
    ''' empty strings, so a file without that record draws no note.
    ''' </summary>
    Dim tok1 As String = ""
    Dim tok2 As String = ""
    Dim Rei_Rec_max As Integer
    ''' <summary>
    ''' Draw_List_Waku declares its own local p. That local hides this array for the whole of that
    ''' method.
    ''' </summary>
    Dim p() As Double
    Dim p_n As Integer
    ''' <summary>
    ''' Holds the paper-size text of the "用紙ｻｲｽﾞ" record, which is passed to Get_Draw_Yousi.
    ''' </summary>
    Dim siz As String
    Dim wak As String
    ''' <summary>
    ''' Holds the text of the "作図ｽｹｰﾙ" record. It is passed to Get_Draw_Scale before any size field
    ''' is scaled, and it is also drawn right-aligned inside the title box.
    ''' </summary>
    Dim sk As String
    ''' <summary>
    ''' Holds the title text of the "図面ﾀｲﾄﾙ" record. It is drawn left-aligned and vertically centred
    ''' in the title box.
    ''' </summary>
    Dim tai As String
    ''' <summary>
    ''' ret and dan are the column and row counts read through Val. Draw_List_Waku scans columns 0
    ''' to ret - 1 in each of the rows 0 to dan - 1. When either value is zero, whether from a zero
    ''' field, a non-numeric field or a missing record, no cell is drawn.
    ''' </summary>
    Dim ret As Integer
    Dim dan As Integer
    ''' <summary>
    ''' These are the upper bounds of f_u and b_z, so the grid has 20 by 20 cells. Each layout
    ''' record copies ret_Max + 1 values, one per column.
    ''' </summary>
    Dim ret_Max As Integer
    Dim dan_Max As Integer
    ''' <summary>
    ''' Holds the label text of each cell, indexed (column, row). The text is shown in the box at
    ''' the top of the cell and sets the width of that box. It is filled from the first record of
    ''' each pair of "レイアウト" records.
    ''' </summary>
    Dim f_u(,) As String
    ''' <summary>
    ''' Holds the foundation key of each cell, indexed (column, row), which is handed to
    ''' Fnd_Ele_Get. A cell that is blank after trimming is skipped in both layout passes and takes
    ''' no horizontal space.
    ''' </summary>
    Dim b_z(,) As String
    ''' <summary>
    ''' t_w and t_h are the width and height of the title box. They are read unscaled from "枠ﾀｲﾄﾙ"
    ''' and multiplied by Draw_scale before use.
    ''' </summary>
    Dim t_w As Double
    Dim t_h As Double
    ''' <summary>
    ''' snc, snl and snk are the first three values of "寸法", scaled. They set how far dimension
    ''' lines sit from the shapes and from each other. The same values are added into the width
    ''' reserved for each cell and the height reserved for each row, so changing them moves the
    ''' whole layout.
    ''' </summary>
    Dim snc As Double
    Dim snl As Double
    Dim snk As Double
    ''' <summary>
    ''' Holds the fourth value of "寸法", scaled. When row heights are computed it is the minimum
    ''' depth reserved below the footing. For pile foundations it is also the gap between the
    ''' footing bottom and the dimension lines under the section.
    ''' </summary>
    Dim kul As Double
    Dim ww0 As Double
    Dim ww1 As Double
    Dim ww2 As Double
    ''' <summary>
    ''' mh0, mw0 and mk0 come from "文字0", and mh1, mw1 and mk1 from "文字1"; all six are scaled. Each
    ''' set is passed as the last three arguments of the text and dimension calls. Set 0 is used for
    ''' the title and the cell labels, set 1 for everything else. The label-width formula treats mw0
    ''' as the width per character and mk0 as the gap between characters.
    ''' </summary>
    Dim mh0 As Double
    Dim mw0 As Double
    Dim mk0 As Double
    Dim mh1 As Double
    Dim mw1 As Double
    Dim mk1 As Double
    ''' <summary>
    ''' Local_x and Local_y are the anchor of the list area, 10 sheet units inside the frame's left
    ''' and top margins and then scaled. The title box sits just above this point, and the rows are
    ''' stacked downward from Local_y.
    ''' </summary>
    Dim Local_x As Double
    Dim Local_y As Double

    '----------------------------------------------------------------------
    Public Sub Drawing_Fnd_Lst()

        ' Sets the grid bounds and re-creates the per-cell arrays before Fnd_Rei_Get writes into
        ' them. ReDim without Preserve empties both arrays, so cells from an earlier run are not
        ' carried over. p_n and p are reset here too.
        p_n = 6
        ReDim p(p_n)
        ret_Max = 19
        dan_Max = 19
        ReDim f_u(ret_Max, dan_Max)
        ReDim b_z(ret_Max, dan_Max)

        ' Fnd_Rei_Get stores raw values exactly as written in the file, so the scaling below has
        ' to follow it and must come before any drawing.
        Call Fnd_Rei_Get()

        ' Draw_scale is read only after Get_Draw_Scale has been called with the scale text, so
        ' every multiplication below depends on that call coming first. Example: t_w 180 with a
        ' Draw_scale of 50 becomes 9000. The foundation sizes read later through Fnd_* values are
        ' not scaled.
        Call Get_Draw_Scale(sk)
        t_w = t_w * Draw_scale
        t_h = t_h * Draw_scale
        snc = snc * Draw_scale
        snl = snl * Draw_scale
        snk = snk * Draw_scale
        kul = kul * Draw_scale
        ww0 = ww0 * Draw_scale
        ww1 = ww1 * Draw_scale
        ww2 = ww2 * Draw_scale
        mh0 = mh0 * Draw_scale
        mw0 = mw0 * Draw_scale
        mk0 = mk0 * Draw_scale
        mh1 = mh1 * Draw_scale
        mw1 = mw1 * Draw_scale
        mk1 = mk1 * Draw_scale

        ' Draw_yo_left, Draw_yousi_y and Draw_yo_top are read only after this call and the frame
        ' call that follows it.
        Call Get_Draw_Yousi(siz)

        Dim FileName As String
        Dim gaku As String = ""
        Call Draw_Yousi_waku(gaku)

        ' The anchor sits 10 units right of the left margin and 10 units below the top margin, in
        ' sheet units, and is then scaled. Example: Draw_yo_left 20, Draw_yousi_y 300, Draw_yo_top
        ' 10 and Draw_scale 50 give Local_x = 30 × 50 = 1500 and Local_y = 280 × 50 = 14000.
        Local_x = (Draw_yo_left + 10) * Draw_scale
        Local_y = (Draw_yousi_y - Draw_yo_top - 10) * Draw_scale

        ' Draws the title block and every grid cell. This step reads the foundation and pile lists
        ' itself, so it has no input beyond the module fields set above.
        Call Draw_List_Waku()

        ' Deletes the Kui_Ele_*.tmp files in Data_Dir\Temp after drawing. Dir is checked first
        ' because Kill raises an error when nothing matches the wildcard.
        FileName = Data_Dir & "\Temp\Kui_Ele_*.tmp"
        If Len(Dir(FileName, FileAttribute.Normal)) > 0 Then
            Kill(FileName)
        End If

    End Sub
    '----------------------------------------------------------------------
    Private Sub Fnd_Rei_Get()
        ' Reads the layout file one line at a time. Line_Analysis_IO splits each line into s_buff;
        ' s_buff(1) is the record key and s_buff(2) onward are its values. Numbers go through Val,
        ' so a blank or non-numeric field becomes 0. Only the keys in the Select change module
        ' state, and every other line falls into the empty Case Else.
        Dim j As Short
        Dim jb As String = ""
        Dim beam_first As Boolean
        Dim loadbuf As String
        Dim kigo As String
        Dim kijyun As String

        ' beam_first alternates between f_u and b_z on consecutive "レイアウト" records that follow a
        ' "基礎" frame format. Such records must therefore come in pairs, label record first and key
        ' record second.
        beam_first = True
        ' Uses the fixed file number 1, so that number must not already be open when this runs.
        ' The number is freed again by FileClose at the end.
        FileOpen(1, Layout_Tmp_path, OpenMode.Input)

        '枠	枠寸法		現場説明会標準図
        '-----------------------------------------------------------

        Dim lc As Short = 30
        ' s_buff is re-created for every line. Fields that a short line lacks then read as Nothing
        ' rather than as text left over from the previous line.
        Dim s_buff(lc) As Object
        loadbuf = ""
        kigo = ""
        kijyun = ""

        Do Until EOF(1)
            loadbuf = LineInput(1)
            ReDim s_buff(lc)
            Call Line_Analysis_IO(loadbuf, s_buff, lc)    '行解析
            kigo = s_buff(1)

            Select Case kigo

                Case "用紙ｻｲｽﾞ"
                    siz = s_buff(2)        ' 用紙ｻｲｽﾞ

                    '--------------------------------------------------

                Case "枠書式"
                    kijyun = s_buff(2)        ' 枠

                    '--------------------------------------------------

                Case "図面ﾀｲﾄﾙ"
                    tai = s_buff(2)        ' 図面ﾀｲﾄﾙ

                    '---------------------------------------------------

                Case "出力ﾌｧｲﾙ名"
                    ' Builds the output path in Dxf_Dir from the given base name and appends
                    ' ".DXF". The shared Draw_Dxf_name is set here and nowhere else in this
                    ' module.
                    Draw_Dxf_name = Dxf_Dir & "\" & s_buff(2) & ".DXF"     ' DXFﾌｧｲﾙ名

                Case "作図ｽｹｰﾙ"
                    sk = s_buff(2)        ' 作図ｽｹｰﾙ


                Case "作図列数"          ' 作図列数(現在の配置設定では列数)
                    ret = Val(s_buff(2))

                Case "作図段数"          '作図段数
                    dan = Val(s_buff(2))

                ' One record carries both notes. Either value may be blank, and a blank value
                ' suppresses its note in Draw_List_Waku.
                Case "特記事項"
                    tok1 = s_buff(2)
                    tok2 = s_buff(3)

                ' Int(code / 2) maps each pair of codes to one grid row. For example, codes 0 and
                ' 1 go to row 0 and codes 5 and 4 both go to row 2. Values 3 through 22 of the
                ' record become columns 0 through 19. Codes must stay below 40 to keep the row
                ' within dan_Max.
                Case "レイアウト"          ' レイアウト
                    Dim code As Short = Val(s_buff(2))

                    ' kijyun is set by an earlier "枠書式" record. Layout records read before that
                    ' record, or under any other format, are ignored, so the order of records in
                    ' the file matters.
                    If kijyun = "基礎" Then
                        ' The toggle decides which array receives the record; the code value plays
                        ' no part in that choice.
                        If beam_first Then
                            For j = 3 To ret_Max + 3
                                f_u(j - 3, Int(code / 2)) = s_buff(j)
                            Next j
                            beam_first = False
                        Else
                            For j = 3 To ret_Max + 3
                                b_z(j - 3, Int(code / 2)) = s_buff(j)
                            Next j
                            beam_first = True
                        End If

                    End If

                ' The width and height are stored unscaled here; Drawing_Fnd_Lst scales them
                ' afterwards.
                Case "枠ﾀｲﾄﾙ"
                    t_w = Val(s_buff(2))
                    t_h = Val(s_buff(3))

                ' The four values are used as spacing for dimension lines, and the fourth one also
                ' sets the reserved depth below the footing.
                Case "寸法"
                    snc = Val(s_buff(2))
                    snl = Val(s_buff(3))
                    snk = Val(s_buff(4))
                    kul = Val(s_buff(5))

                ' These are the three text-size values used for the title and the cell labels.
                Case "文字0"
                    mh0 = Val(s_buff(2))
                    mw0 = Val(s_buff(3))
                    mk0 = Val(s_buff(4))

                ' These are the three text-size values used for dimensions, notes and the scale
                ' text.
                Case "文字1"
                    mh1 = Val(s_buff(2))
                    mw1 = Val(s_buff(3))
                    mk1 = Val(s_buff(4))
                Case Else
            End Select
        Loop
        FileClose(1)
    End Sub
    '----------------------------------------------------------------------
    Private Sub Draw_List_Waku()
        ' Draws the title block and then makes two passes over the grid. The first pass sizes each
        ' row from its tallest cell. The second pass draws each cell's elevation section above a
        ' ground line that the whole row shares, and the cell's plan below that line. Cells are
        ' drawn left to right, and x_max moves right by each cell's width. Foundation sizes from
        ' Fnd_* values are used unscaled, while spacing and text sizes are already scaled.
        Dim r As Short
        Dim c As Short
        Dim i As Short
        Dim j As Short
        Dim beam_first As Boolean

        Dim dh() As Double
        Dim cy() As Double
        Dim yr01() As Double
        Dim dw As Double
        Dim cx As Double
        Dim tw As Double
        Dim x_start As Double
        Dim drx As Double
        Dim dry As Double
        Dim yr02 As Double
        Dim yr03 As Double
        Dim kai As Double
        Dim x_max As Double
        Dim y_max As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim fnd_w As Double

        Dim fw As Double
        Dim fh As Double
        Dim fdb As Double
        Dim fdf As Double
        Dim cdx As Double
        Dim cdy As Double
        Dim cex As Double
        Dim cey As Double
        Dim lh As Double
        Dim ln As Double
        Dim kcv As Double
        Dim kpx As Double
        Dim kpy As Double
        Dim kel As Double
        Dim ker As Double
        Dim ked As Double
        Dim keu As Double
        Dim kku As Double
        Dim stc As Double
        Dim sai As Double
        Dim dew As Double

        Dim bhou As String
        Dim bkx As String
        Dim bky As String
        Dim bnx As Double
        Dim bny As Double
        Dim bpx As Double
        Dim bpy As Double
        Dim go_tate As String
        Dim go_side As String
        Dim go_illy As String
        Dim go_illz As String
        Dim hkx As String
        Dim hky As String
        Dim hkz As String
        Dim hnx As Double
        Dim hny As Double
        Dim hnz As Double
        Dim hpx As Double
        Dim hpy As Double
        Dim hpz As Double
        Dim rm As String

        Dim f_p() As Point
        Dim k_p() As Point
        Dim cr1 As Short
        Dim x_t() As Double
        Dim x_y() As Double
        Dim dm_w As Double
        Dim tx As Double
        Dim ty As Double
        Dim txt As String
        Dim txt_w As Double
        Dim bot_y As Double
        Dim top_y As Double
        Dim bar_x As Double
        Dim bar_y As Double
        Dim pitch As Double
        Dim sw As Double
        Dim th As Double
        Dim hsw As Double
        Dim hth As Double
        Dim bar_len As Double
        Dim dim_x As Double
        Dim dim_y As Double
        Dim tri_dy As Double
        Dim hon As Integer
        Dim moj_n As Short
        Dim lbl_w As Double
        Dim ketu As String
        Dim y_mid As Double

        Dim ex0, ex1, ex00, ex11, ex2, ex22, ex3, ex33 As Double
        Dim ey0, ey01, ey1, ey11, ey2, ey22, ey3, ey33 As Double
        Dim l0x, l0y, l1x, l1y, l2x, l2y, l3x, l3y As Double
        Dim l4x, l4y, l5x, l5y, l6x, l6y, l7x, l7y As Double
        Dim sx0, sy0, sx1, sy1 As Double
        Dim wx, wy, wx1, wy1 As Double

        beam_first = True
        ' Both list-preparation calls run before any Fnd_Ele_Get or Kui_Ele_Get call below, and
        ' each receives a path under Data_Dir.
        Call Fnd_Ele_Development(Data_Dir & "\" & Fnd_Ele_Lst_path)
        Call Kui_Ele_Development(Data_Dir & "\" & Kui_Ele_Lst_path)

        ' This local p is a gap of 10 units scaled to the drawing; it hides the module array of
        ' the same name. It is used between the title and the list, between cells, between rows
        ' and before the "GL" mark. Example: Draw_scale 50 gives p = 500.
        Dim p As Double
        p = 10 * Draw_scale

        ' PW carries coordinates into Put_Draw_Element and is reused for every call. For "四角" it
        ' holds corner, width and height; for "線分" the two end points; for "円" the centre and
        ' radius; for "点" a single point.
        Dim PW(5) As Double

        PW(0) = Local_x
        PW(1) = Local_y + p
        PW(2) = t_w
        PW(3) = t_h
        ' The title box starts p above Local_y, which leaves a gap of p between its bottom edge
        ' and the top of the first row.
        Call Put_Draw_Element("ﾘｽﾄ枠", "四角", "緑", "実線", PW)

        ' The title is vertically centred and starts 5 units in from the left edge. The scale text
        ' is right-aligned 5 units in from the right edge and sits half a set-0 letter height
        ' below the box centre.
        Call Put_Draw_Element_Text("ﾘｽﾄ枠", tai, "Left", "Center", Local_x + 5 * Draw_scale, PW(1) + t_h / 2, 0, mh0, mw0, mk0)
        Call Put_Draw_Element_Text("ﾘｽﾄ枠", sk, "Right", "Down", Local_x + t_w - 5 * Draw_scale, PW(1) + t_h / 2 - mh0 / 2, 0, mh1, mw1, mk1)

        ' Both notes start 2·t_h to the right of the box. tok1 sits on an upper line, raised by
        ' one set-1 letter height plus 2 units, and tok2 sits on the box's bottom line.
        If Len(Trim(tok1)) > 0 Then
            Call Put_Draw_Element_Text("ﾘｽﾄ枠", tok1, "Left", "Down", Local_x + t_w + t_h * 2, PW(1) + mh1 + 2 * Draw_scale, 0, mh1, mw1, mk1)
        End If

        If Len(Trim(tok2)) > 0 Then
            Call Put_Draw_Element_Text("ﾘｽﾄ枠", tok2, "Left", "Down", Local_x + t_w + t_h * 2, PW(1), 0, mh1, mw1, mk1)
        End If

        ' When dan is 0 or less, only the title block is drawn and the row arrays are never
        ' allocated.
        If dan > 0 Then

            ' For each row, dh is the total height, cy is the part above the ground line, and yr01
            ' is the drop from the ground line to the plan centre. All three are zero until the
            ' first pass fills them.
            ReDim dh(dan - 1)
            ReDim cy(dan - 1)
            ReDim yr01(dan - 1)

            ' dw, twice the set-0 letter height, is the height of the label strip at the top of
            ' each row. cx = 80 is the inset used to keep bars and inset lines inside the concrete
            ' faces. tw = 300 is the height drawn above ground for an "ＲＣ" column. cx and tw are
            ' in the same unscaled units as the Fnd_* sizes.
            dw = mh0 * 2
            cx = 80
            tw = 300

            x_start = Local_x

            For r = 0 To dan - 1
                dh(r) = 500
                drx = 0
                dry = 0
                yr03 = 0
                yr02 = 0

                ' First pass: collects row maxima only and draws nothing.
                For c = 0 To ret - 1

                    ' A cell whose key is blank after trimming is skipped and contributes nothing
                    ' to the row's size.
                    If Len(Trim(b_z(c, r))) > 0 Then

                        Call Fnd_Ele_Get(b_z(c, r))

                        ' The height above ground is the column height plus the label strip and a
                        ' gap. For an "ＲＣ" column the fixed tw is used instead; the test is a
                        ' binary match on full-width letters. cy(r) keeps the largest value so
                        ' that every section in the row shares one ground line. Example: Fnd_c_h
                        ' 600, dw 350 and p 500 give 1450.
                        yr02 = Val(Fnd_c_h) + dw + p
                        If InStr(1, Fnd_Ctyp, "ＲＣ", vbBinaryCompare) Then
                            yr02 = tw + dw + p
                        End If
                        If cy(r) < yr02 Then
                            cy(r) = yr02
                        End If

                        ' kul acts as a lower limit on the depth below the footing. A cell whose
                        ' Fnd_kai is smaller than kul still reserves kul.
                        kai = kul

                        If Val(Fnd_kai) > kai Then
                            kai = Val(Fnd_kai)
                        End If

                        ' This is the drop from the ground line to the plan centre. It adds the
                        ' footing depth, the layers beneath it, room for the dimension chains
                        ' under the section, a gap, the band of dimensions above the plan and half
                        ' the plan depth. Example: with every spacing value, p and kul at 0, a
                        ' footing 1500 deep with a plan 2000 deep gives 1500 + 1000 = 2500.
                        dry = Val(Fnd_fdf) + Val(Fnd_stc) + Val(Fnd_sai) + kai + (snc) + (snc + snl + snk) + p + (snc + snl + snk * 2) + Val(Fnd_fly) / 2

                        If dry > yr01(r) Then
                            yr01(r) = dry
                        End If
                        ' yr03 is the room needed below the plan centre: half the plan depth plus
                        ' the band of dimensions under the plan.
                        If yr03 < Val(Fnd_fly) / 2 + (snc + snl + snk * 2) Then
                            yr03 = Val(Fnd_fly) / 2 + (snc + snl + snk * 2)
                        End If

                    End If
                Next c
                ' Example: cy 1450, yr01 5000 and yr03 1200 give a row 7650 tall. A row with no
                ' drawn cells gets 0 for all three parts.
                dh(r) = cy(r) + yr01(r) + yr03
            Next r


            ' yr02 marks the top of the current row. After each row it moves down by dh(r) + p.
            y_max = Local_y
            yr02 = y_max
            x1 = 0
            y1 = 0
            fnd_w = 0


            For r = 0 To dan - 1
                ' Each row starts 2p to the right of Local_x, and x_max then marks the left edge
                ' of the next cell.
                x_max = Local_x + p * 2

                For c = 0 To ret - 1

                    If Len(Trim(b_z(c, r))) > 0 Then

                        Call Fnd_Ele_Get(b_z(c, r))

                        ' Raw sizes from the Fnd_* values, unscaled. fw and fh start as the plan
                        ' width and depth, and Calc_Fnd_Plan may replace them.
                        fw = Val(Fnd_flx)
                        fh = Val(Fnd_fly)

                        ' drx comes from Fnd_fdk and dry from Fnd_fds. They are the two rise
                        ' heights of the section profile, drx at the column face and dry at the
                        ' outer edge of the footing, both measured above fdb.
                        drx = Val(Fnd_fdk)
                        dry = Val(Fnd_fds)
                        fdb = Val(Fnd_fdb)
                        fdf = Val(Fnd_fdf)

                        cdx = Val(Fnd_cdx)
                        cdy = Val(Fnd_cdy)
                        cex = Val(Fnd_cex)
                        cey = Val(Fnd_cey)

                        lh = Val(Fnd_c_h)

                        ' These are the pile count, the pile values kcv and kku, the X and Y
                        ' pitches and the four edge distances that Calc_Fnd_Plan uses to build the
                        ' plan.
                        ln = Val(Fnd_k_n)
                        kcv = Val(Fnd_kcv)
                        kpx = Val(Fnd_kpx)
                        kpy = Val(Fnd_kpy)
                        kel = Val(Fnd_kel)
                        ker = Val(Fnd_ker)
                        ked = Val(Fnd_ked)
                        keu = Val(Fnd_keu)

                        kku = Val(Fnd_kku)
                        stc = Val(Fnd_stc)
                        sai = Val(Fnd_sai)
                        kai = Val(Fnd_kai)
                        dew = Val(Fnd_dew)

                        ' An empty bar-direction setting is treated as "X". The later tests look
                        ' for "Y" in Fnd_Bhou itself, not in this copy.
                        bhou = Trim(Fnd_Bhou)
                        If (Len(Trim(bhou)) <= 0) Then
                            bhou = "X"
                        End If

                        bkx = Trim(Fnd_bkx)
                        bky = Trim(Fnd_bky)
                        bnx = Val(Fnd_bnx)
                        bny = Val(Fnd_bny)
                        bpx = Val(Fnd_bpx)
                        bpy = Val(Fnd_bpy)

                        ' The four bend lengths are trimmed copies. Pile types refill any that are
                        ' one character or less with "20d" further down.
                        go_tate = Trim(Fnd_btl)
                        go_side = Trim(Fnd_btr)
                        go_illy = Trim(Fnd_btd)
                        go_illz = Trim(Fnd_btu)

                        hkx = Trim(Fnd_hkx)
                        hky = Trim(Fnd_hky)
                        hkz = Trim(Fnd_hkz)
                        hnx = Val(Fnd_hnx)
                        hny = Val(Fnd_hny)
                        hnz = Val(Fnd_hnz)
                        hpx = Val(Fnd_hpx)
                        hpy = Val(Fnd_hpy)
                        hpz = Val(Fnd_hpz)

                        rm = ""

                        ' The cell width is two dimension bands of snc + snl + 2·snk, plus the
                        ' plan width, plus twice Fnd_dew. Example: snc 100, snl 150, snk 100, fw
                        ' 2000 and dew 100 give 900 + 2000 + 200 = 3100. It is computed before
                        ' Calc_Fnd_Plan, so the original fw sets the cell spacing.
                        fnd_w = (snc + snl + snk * 2) * 2 + fw + dew * 2

                        ' x1 is the centre line of the cell and y1 is the row's ground line. y1 is
                        ' the same for every cell in the row because cy(r) holds the row maximum.
                        x1 = x_max + fnd_w / 2
                        y1 = yr02 - cy(r)

                        ' The outline buffer has 8 slots and the pile buffer 9. These are the most
                        ' that Calc_Fnd_Plan writes. Both buffers are cleared here, so pile slots
                        ' that are not written keep their default coordinates.
                        ReDim f_p(7)
                        ReDim k_p(8)

                        ' fw, fh, ln, kpx and kpy are passed by reference. For most pile layouts
                        ' Calc_Fnd_Plan recomputes fw and fh from the edge distances and pitches.
                        ' From here on the section and the plan use that computed size, while
                        ' fnd_w and x1 above used the original size.
                        Call Calc_Fnd_Plan(Fnd_Ftyp, ln, kpx, kpy, kel, ker, ked, keu, _
                            fw, fh, f_p, k_p)
                        ' p1 traces the section outline relative to the cell centre and the ground
                        ' line. Points 0 and 7 are the column top at lh. Points 1 and 6 are where
                        ' the column faces meet the rise drx. Points 2 and 5 are the outer top
                        ' corners of the footing at rise dry. Points 3 and 4 are its bottom at
                        ' -fdf. Example: fdf 1500, fdb 100 and drx 400 put points 1 and 6 at
                        ' -1000.
                        Dim p1(20) As Point
                        p1(0).X = cdx / 2 + cex
                        p1(0).Y = lh
                        p1(1).X = p1(0).X
                        p1(1).Y = -fdf + fdb + drx
                        p1(2).X = fw / 2
                        p1(2).Y = -fdf + fdb + dry
                        p1(3).X = p1(2).X
                        p1(3).Y = -fdf
                        p1(4).X = -fw / 2
                        p1(4).Y = p1(3).Y
                        p1(5).X = p1(4).X
                        p1(5).Y = p1(2).Y
                        p1(6).X = -cdx / 2 + cex
                        p1(6).Y = p1(1).Y
                        p1(7).X = p1(6).X
                        p1(7).Y = p1(0).Y


                        ' Moves the eight profile points to the cell centre x1 and the ground line
                        ' y1.
                        For i = 0 To 0 + 8 - 1
                            p1(i).X = x1 + p1(i).X
                            p1(i).Y = y1 + p1(i).Y
                        Next

                        ' For an "ＲＣ" column the top is cut off at tw above ground and drawn with
                        ' a break mark instead of a flat line. The mark is a line from tw1 beyond
                        ' the left face to just short of the middle, then three strokes that zig
                        ' down th1, up 2·th1 and down th1 over a width of 2·th2, then a line back
                        ' from tw1 beyond the right face.
                        If InStr(1, Fnd_Ctyp, "ＲＣ", vbBinaryCompare) Then
                            p1(0).Y = y1 + tw
                            p1(7).Y = y1 + tw

                            Dim tw1 As Double
                            Dim th1 As Double
                            Dim th2 As Double

                            tw1 = 5 * Draw_scale
                            th1 = 3 * Draw_scale
                            ' Example: with Draw_scale 10 the strokes span 32 units across and
                            ' reach 30 units above and below the top line, and each outer line
                            ' starts 50 units beyond its face.
                            th2 = 1.6 * Draw_scale

                            PW(0) = p1(7).X - tw1
                            PW(1) = p1(7).Y
                            PW(2) = p1(7).X + (p1(0).X - p1(7).X) / 2 - th2
                            PW(3) = p1(7).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                            PW(0) = PW(2)
                            PW(1) = p1(7).Y
                            PW(2) = PW(0) + th2 / 2
                            PW(3) = PW(1) - th1
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                            PW(0) = PW(2)
                            PW(1) = PW(3)
                            PW(2) = PW(0) + th2
                            PW(3) = PW(1) + th1 * 2
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                            PW(0) = PW(2)
                            PW(1) = PW(3)
                            PW(2) = PW(0) + th2 / 2
                            PW(3) = PW(1) - th1
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                            PW(0) = p1(0).X + tw1
                            PW(1) = p1(0).Y
                            PW(2) = p1(0).X - (p1(0).X - p1(7).X) / 2 + th2
                            PW(3) = p1(0).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        Else
                            ' Otherwise the column top is a plain line. When lh is non-zero, a
                            ' height dimension is drawn to the right of the footing, Fnd_dew
                            ' beyond its edge.
                            PW(0) = p1(0).X
                            PW(1) = p1(0).Y
                            PW(2) = p1(7).X
                            PW(3) = p1(7).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                            If lh <> 0 Then
                                Call Draw_Dimension_Line2(p1(2).X + dew, y1, snl, lh, 90, "LR", "●", "", "MC", mh1, mw1, mk1)
                            End If

                        End If

                        ' cr1 starts as the pile count and is reduced to the number of distinct X
                        ' positions seen in the section. It becomes 1 with no X pitch; 3 for 9, 6
                        ' or 5 piles; 4 for 8 piles in "並列"; 5 for 8 piles in "ﾁﾄﾞﾘ" and for 7
                        ' piles; 2 for 4 piles or for "直角". Each case based on the count also
                        ' needs a positive Y pitch. This works because Calc_Fnd_Plan lists the
                        ' first cr1 piles in increasing X order; for example, 7 piles in "並列"
                        ' begin at offsets 0, px/2, px, 3px/2 and 2px.
                        cr1 = ln
                        ' Without piles, the footing bottom is one unbroken line. Draw_Chigyou
                        ' receives its left end and its full width with "LR".
                        If ln <= 0 Then
                            PW(0) = p1(3).X
                            PW(1) = p1(3).Y
                            PW(2) = p1(4).X
                            PW(3) = p1(4).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            Call Draw_Chigyou(PW(2), PW(3), stc, sai, kai, dew, PW(0) - PW(2), "LR")
                        Else

                            If kpx <= 0 Then
                                cr1 = 1
                            ElseIf ln = 9 And kpy > 0 Then
                                cr1 = 3
                            ElseIf ln = 8 And kpy > 0 And InStr(1, Fnd_Ftyp, "ﾁﾄﾞﾘ") Then
                                cr1 = 5
                            ElseIf ln = 8 And kpy > 0 And InStr(1, Fnd_Ftyp, "並列") Then
                                cr1 = 4
                            ElseIf ln = 7 And kpy > 0 Then
                                cr1 = 5
                            ElseIf ln = 6 And kpy > 0 Then
                                cr1 = 3
                            ElseIf ln = 5 And kpy > 0 Then
                                cr1 = 3
                            ElseIf ln = 4 And kpy > 0 Then
                                cr1 = 2
                            ElseIf InStr(1, Fnd_Ftyp, "直角") Then
                                cr1 = 2
                            End If

                            ' x_t and x_y are the left and right edges of each visible pile in
                            ' drawing coordinates, kku wide about the pile centre.
                            ReDim x_t(8)
                            ReDim x_y(8)
                            For i = 0 To cr1 - 1
                                x_t(i) = x1 + k_p(i).X - kku / 2
                                x_y(i) = x1 + k_p(i).X + kku / 2
                            Next

                            ' The drawing starts at the first pile whose right edge reaches x1,
                            ' and Exit For ends the scan right after that pile. The bottom line
                            ' runs from the left corner to that pile's left edge, or to x1 when
                            ' the pile straddles x1, so piles further left do not break the line.
                            ' When no pile reaches x1, no bottom line is drawn.
                            For i = 0 To cr1 - 1
                                If x_y(i) >= x1 Then
                                    If x_t(i) <= x1 Then
                                        PW(0) = p1(4).X
                                        PW(1) = p1(4).Y
                                        PW(2) = x1
                                        PW(3) = p1(4).Y
                                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                                    Else
                                        PW(0) = p1(4).X
                                        PW(1) = p1(4).Y
                                        PW(2) = x_t(i)
                                        PW(3) = p1(4).Y
                                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                                    End If

                                    ' Draw_Chigyou receives the left end and the length of each
                                    ' bottom segment. The last argument is "L", "C" or "R" for the
                                    ' left piece, the gaps between piles and the right piece.
                                    Call Draw_Chigyou(PW(0), PW(1), stc, sai, kai, dew, PW(2) - PW(0), "L")

                                    ' Draws the gaps between each pair of neighbouring visible
                                    ' piles, from one pile's right edge to the next pile's left
                                    ' edge. These gaps are drawn only when the starting pile's
                                    ' plan X is at or right of the plan centre.
                                    For j = i + 1 To cr1 - 1
                                        If k_p(i).X >= 0 Then
                                            PW(0) = x_y(j - 1)
                                            PW(1) = p1(3).Y
                                            PW(2) = x_t(j)
                                            PW(3) = p1(3).Y
                                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                                            Call Draw_Chigyou(PW(0), PW(1), stc, sai, kai, dew, PW(2) - PW(0), "C")
                                        End If

                                    Next j
                                    ' The right piece runs from the footing's right corner back to
                                    ' the right edge of the last visible pile. Draw_Chigyou gets
                                    ' the pile edge as its start and the distance from it to the
                                    ' corner as the length.
                                    PW(0) = p1(3).X
                                    PW(1) = p1(3).Y
                                    PW(2) = x_y(cr1 - 1)
                                    PW(3) = p1(3).Y
                                    Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                                    Call Draw_Chigyou(PW(2), PW(3), stc, sai, kai, dew, PW(0) - PW(2), "R")
                                    Exit For
                                End If
                            Next i
                        End If
                        ' Two plan-width dimensions are drawn. One goes under the section: for
                        ' "直接" types it sits below stc, sai and kai, and for "杭" types below kul,
                        ' in each case snc further down. The other goes snc below the lower edge
                        ' of the plan. Types containing neither string get no width dimension.
                        If InStr(1, Fnd_Ktyp, "直接") Then

                            Call Draw_Dimension_Line2(p1(4).X, p1(4).Y - stc - sai - kai - snc, snl + snk, fw, 0, "LR", "●", "", "MC", mh1, mw1, mk1)
                            Call Draw_Dimension_Line2(p1(4).X, y1 - yr01(r) - fh / 2 - snc, snl + snk, fw, 0, "LR", "●", "", "MC", mh1, mw1, mk1)

                        ElseIf InStr(1, Fnd_Ktyp, "杭") Then

                            Call Draw_Dimension_Line2(p1(4).X, p1(4).Y - kul - snc, snk + snl, fw, 0, "LR", "●", "", "MC", mh1, mw1, mk1)
                            Call Draw_Dimension_Line2(p1(4).X, y1 - yr01(r) - fh / 2 - snc, snl + snk * 2, fw, 0, "LR", "●", "", "MC", mh1, mw1, mk1)

                        End If


                        ' Bottom-bar labels are drawn inside the plan. The Y bar's label runs
                        ' across the plan width inset by cx at each end; the X bar's label runs up
                        ' the plan's right side. A pitch alone gives "bar @pitch", and a count
                        ' alone gives "count-bar". Bar names of one character or less count as
                        ' absent.
                        If Len(Trim(bky)) > 1 Then
                            If bny > 0 Or bpy > 0 Then
                                If bpy > 0 And bny <= 0 Then
                                    rm = "下端筋 " & bky & " @" & bpy
                                ElseIf bpy <= 0 And bny > 0 Then
                                    rm = "下端筋 " & bny & "-" & bky
                                End If
                                Call Draw_Dimension_Line2(p1(4).X + cx, y1 - yr01(r) - fh / 2 - snc, snl, fw - cx * 2, 0, "LR", "矢", rm, "MC", mh1, mw1, mk1)
                            End If
                        End If
                        If Len(Trim(bkx)) > 1 Then
                            If bnx > 0 Or bpx > 0 Then
                                If bpx > 0 And bnx <= 0 Then
                                    rm = "下端筋 " & bkx & " @" & bpx
                                ElseIf bpx <= 0 And bnx > 0 Then
                                    rm = "下端筋 " & bnx & "-" & bkx
                                End If
                                Call Draw_Dimension_Line2(x1 + fw / 2 + snc, y1 - yr01(r) - fh / 2 + cx, snl, fh - cx * 2, 90, _
                                "LR", "矢", rm, "MC", mh1, mw1, mk1)
                            End If
                        End If

                        ' Top-bar labels follow the same text rules. They are placed above the
                        ' plan, turned 180, and along its left side, turned 270.
                        If Len(Trim(hky)) > 1 Then
                            If hny > 0 Or hpy > 0 Then
                                If hpy > 0 And hny <= 0 Then
                                    rm = "上端筋 " & hky & " @" & hpy
                                ElseIf hpy <= 0 And hny > 0 Then
                                    rm = "上端筋 " & hny & "-" & hky
                                End If
                                Call Draw_Dimension_Line2(p1(4).X + cx, y1 - yr01(r) + fh / 2 + snc, snl, fw - cx * 2, 180, _
                                "LR", "矢", rm, "MC", mh1, mw1, mk1)
                            End If
                        End If
                        If Len(Trim(hkx)) > 1 Then
                            If hnx > 0 Or hpx > 0 Then
                                If hpx > 0 And hnx <= 0 Then
                                    rm = "上端筋 " & hkx & " @" & hpx
                                ElseIf hpx <= 0 And hnx > 0 Then
                                    rm = "上端筋 " & hnx & "-" & hkx
                                End If
                                Call Draw_Dimension_Line2(x1 - fw / 2 - snc, y1 - yr01(r) - fh / 2 + cx, snl, fh - cx * 2, 270, _
                                "LR", "矢", rm, "MC", mh1, mw1, mk1)
                            End If
                        End If

                        ' For "杭" types, a bend length that is missing on any side defaults to
                        ' "20d". The test reads the untrimmed Fnd_bt* values, but whitespace-only
                        ' entries still fail it.
                        If InStr(1, Fnd_Ktyp, "杭") Then
                            If Len(Trim(Fnd_btl)) <= 1 Then
                                go_tate = "20d"
                            End If
                            If Len(Trim(Fnd_btr)) <= 1 Then
                                go_side = "20d"
                            End If
                            If Len(Trim(Fnd_btd)) <= 1 Then
                                go_illy = "20d"
                            End If
                            If Len(Trim(Fnd_btu)) <= 1 Then
                                go_illz = "20d"
                            End If
                        End If

                        ' Each bend note is placed one unit outside the matching plan edge. The
                        ' four positions are below, above, left (turned 90) and right (turned 90),
                        ' all centred on the plan.
                        If Len(Trim(go_illy)) > 1 Then
                            txt = "(下端筋立上 " & go_illy & ")"
                            txt_w = moj_Width(txt, mh1, mw1, mk1)
                            Call Put_Draw_Element_Text("寸法", txt, "Center", "Top", x1, y1 - yr01(r) - fh / 2 - 1 * Draw_scale, 0, mh1, mw1, mk1)
                        End If

                        If Len(Trim(go_illz)) > 1 Then
                            txt = "(下端筋立上 " & go_illz & ")"
                            txt_w = moj_Width(txt, mh1, mw1, mk1)
                            Call Put_Draw_Element_Text("寸法", txt, "Center", "Down", x1, y1 - yr01(r) + fh / 2 + 1 * Draw_scale, 0, mh1, mw1, mk1)
                        End If

                        If Len(Trim(go_tate)) > 1 Then
                            txt = "(下端筋立上 " & go_tate & ")"
                            txt_w = moj_Width(txt, mh1, mw1, mk1)
                            Call Put_Draw_Element_Text("寸法", txt, "Center", "Down", x1 - fw / 2 - 1 * Draw_scale, y1 - yr01(r), 90, mh1, mw1, mk1)
                        End If

                        If Len(Trim(go_side)) > 1 Then
                            txt = "(下端筋立上 " & go_side & ")"
                            txt_w = moj_Width(txt, mh1, mw1, mk1)
                            Call Put_Draw_Element_Text("寸法", txt, "Center", "Top", x1 + fw / 2 + 1 * Draw_scale, y1 - yr01(r), 90, mh1, mw1, mk1)
                        End If

                        ' dm_w is the level of the pile-position dimension under the section: kul
                        ' + snc + snl below the footing bottom.
                        dm_w = p1(4).Y - kul - snc - snl

                        ' For each visible pile, Draw_Kui_Sugata gets the pile's offset from the
                        ' centre and the footing bottom. A tick is drawn under the section and
                        ' another under the plan. Spacing texts are centred between ticks: left
                        ' edge to first pile, then pile to pile, then last pile to right edge.
                        ' Example: fw 2000 with piles at -600 and 600 gives 400, 1200 and 400.
                        For i = 0 To cr1 - 1

                            tx = k_p(i).X
                            ty = p1(3).Y

                            Call Draw_Kui_Sugata(tx, ty, x1, kku, kcv, kul, stc, sai)

                            PW(0) = tx + x1
                            PW(1) = dm_w + snl
                            PW(2) = PW(0)
                            PW(3) = dm_w

                            Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                            PW(0) = PW(2)
                            PW(1) = PW(3)

                            Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)

                            PW(0) = tx + x1
                            PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk
                            PW(2) = PW(0)
                            PW(3) = PW(1) + snl + snk

                            Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                            PW(0) = PW(0)
                            PW(1) = PW(1)
                            Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)

                            ' The overall baseline with its two end ticks is drawn once, together
                            ' with the first pile.
                            If i = 0 Then
                                PW(0) = p1(4).X
                                PW(1) = dm_w
                                PW(2) = PW(0) + fw
                                PW(3) = PW(1)
                                Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                                PW(0) = p1(4).X
                                PW(1) = dm_w
                                Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                                PW(0) = p1(4).X + fw
                                PW(1) = dm_w
                                Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                                PW(0) = p1(4).X + (tx + x1 - p1(4).X) / 2
                                PW(1) = dm_w

                                Call Put_Draw_Element_Text("寸法", Format(tx + x1 - p1(4).X, "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)

                                PW(0) = p1(4).X
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk
                                PW(2) = PW(0) + fw
                                PW(3) = PW(1)
                                Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                                PW(0) = p1(4).X
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk
                                Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                                PW(0) = p1(4).X + fw
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk
                                Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                                PW(0) = p1(4).X + (tx + x1 - p1(4).X) / 2
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk

                                Call Put_Draw_Element_Text("寸法", Format(tx + x1 - p1(4).X, "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)
                            ElseIf i > 0 And i <= cr1 - 1 Then
                                ' Each later pile adds the gap from the previous pile, with its
                                ' text centred between the two, at both dimension levels.
                                PW(0) = x1 + k_p(i - 1).X + (k_p(i).X - k_p(i - 1).X) / 2
                                PW(1) = dm_w
                                Call Put_Draw_Element_Text("寸法", Format(k_p(i).X - k_p(i - 1).X, "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)

                                PW(0) = x1 + k_p(i - 1).X + (k_p(i).X - k_p(i - 1).X) / 2
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk

                                Call Put_Draw_Element_Text("寸法", Format(k_p(i).X - k_p(i - 1).X, "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)
                            End If
                            ' With a single visible pile, the first and last branches both run.
                            ' That gives the left-edge distance and the right-edge distance and no
                            ' gap between piles.
                            If i = cr1 - 1 Then
                                PW(0) = p1(2).X - (p1(2).X - (k_p(i).X + x1)) / 2
                                PW(1) = dm_w
                                Call Put_Draw_Element_Text("寸法", Format(p1(2).X - (tx + x1), "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)

                                PW(0) = p1(2).X - (p1(2).X - (k_p(i).X + x1)) / 2
                                PW(1) = y1 - yr01(r) - fh / 2 - snc - snl - snk

                                Call Put_Draw_Element_Text("寸法", Format(p1(2).X - (tx + x1), "#,##0"), "Center", "Down", PW(0), PW(1), 0, mh1, mw1, mk1)
                            End If
                        Next

                        ' Draws the remaining six sides of the section outline. The bottom side
                        ' and the top side were drawn earlier, together with their breaks.
                        PW(0) = p1(0).X
                        PW(1) = p1(0).Y
                        PW(2) = p1(1).X
                        PW(3) = p1(1).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        PW(0) = p1(1).X
                        PW(1) = p1(1).Y
                        PW(2) = p1(2).X
                        PW(3) = p1(2).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        PW(0) = p1(2).X
                        PW(1) = p1(2).Y
                        PW(2) = p1(3).X
                        PW(3) = p1(3).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        PW(0) = p1(4).X
                        PW(1) = p1(4).Y
                        PW(2) = p1(5).X
                        PW(3) = p1(5).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        PW(0) = p1(5).X
                        PW(1) = p1(5).Y
                        PW(2) = p1(6).X
                        PW(3) = p1(6).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        PW(0) = p1(6).X
                        PW(1) = p1(6).Y
                        PW(2) = p1(7).X
                        PW(3) = p1(7).Y
                        Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                        ' A positive fdb adds a dashed line fdb above the footing bottom, across
                        ' the full width.
                        If Val(fdb) > 0 Then
                            PW(0) = p1(4).X
                            PW(1) = p1(4).Y + fdb
                            PW(2) = p1(3).X
                            PW(3) = PW(1)
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "破線", PW)
                        End If

                        ' On the left half only, the code draws the ledge at the column base, from
                        ' the left column face up to x1 at most. It also draws the footing's top
                        ' level from the left corner to x1 whenever that corner sits at a
                        ' different height from the column base.
                        If p1(6).X < x1 Then
                            PW(0) = p1(6).X
                            PW(1) = p1(6).Y
                            PW(2) = p1(1).X
                            PW(3) = p1(6).Y
                            If p1(1).X > x1 Then
                                PW(2) = x1
                            End If

                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        End If

                        If p1(5).Y <> p1(6).Y Then

                            PW(0) = p1(5).X
                            PW(1) = p1(5).Y
                            PW(2) = x1
                            PW(3) = p1(5).Y

                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        End If

                        ' bot_y starts cx above the footing bottom. It is moved to the level of
                        ' the bottom X bar when that bar is drawn, and the Y bars and the side
                        ' bars are placed from it. th is read after Get_Draw_Bar_Kei runs with
                        ' bky, and it is used as the bar thickness offset.
                        bot_y = p1(3).Y + cx
                        Call Get_Draw_Bar_Kei(bky, sw, th)

                        ' The bottom X bar in the section runs from x1 to cx inside the right
                        ' face. Its height is cx above fdb when fdb is positive, otherwise cx
                        ' above the bottom for "直接基礎" and cx above kcv for anything else. When
                        ' Fnd_Bhou contains "Y", the X bar is raised by th, so that the Y bar
                        ' sections sit below it.
                        If Len(Trim(bkx)) > 1 Then
                            If bnx > 0 Or bpx > 0 Then
                                PW(0) = x1
                                If fdb > 0 Then
                                    PW(1) = p1(3).Y + fdb + cx
                                Else
                                    If Fnd_Ktyp = "直接基礎" Then
                                        PW(1) = p1(3).Y + cx
                                    Else
                                        PW(1) = p1(3).Y + kcv + cx
                                    End If
                                End If

                                PW(2) = p1(3).X - cx
                                PW(3) = PW(1)
                                If InStr(1, Fnd_Bhou, "Y") Then
                                    PW(1) = PW(1) + th
                                    PW(3) = PW(1)
                                End If


                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                bot_y = PW(1)

                                ' With a bend length, the bar turns up at its right end by
                                ' Bar_Tei(bkx, go_side) and then back inward by Bar_Tei(bkx,
                                ' "5d").
                                If Len(go_side) > 1 Then
                                    PW(0) = PW(2)
                                    PW(1) = PW(3)
                                    PW(2) = PW(0)
                                    PW(3) = PW(1) + Bar_Tei(bkx, go_side)
                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                    PW(0) = PW(2)
                                    PW(1) = PW(3)
                                    PW(2) = PW(0) - Bar_Tei(bkx, "5d")
                                    PW(3) = PW(1)
                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                End If
                            End If
                        End If

                        ' In the section, the bottom Y bars appear as bar cross-sections across
                        ' the width, and a positive pitch overrides the count. The first bar
                        ' centre is cx plus half a bar in from the left face, and the spread is fw
                        ' - 2·cx - th. Only bars at or right of x1 are drawn. Example: fw 2000, cx
                        ' 80, th 20 and 11 bars give a pitch of 1820/10 = 182.
                        If Len(Trim(bky)) > 1 Then
                            hon = bny
                            If hon <= 0 Or bpy > 0 Then
                                hon = Pit2Hon(bpy, fw)
                            End If
                            bar_y = bot_y + th / 2
                            If InStr(1, Fnd_Bhou, "Y") Then
                                bar_y = bot_y - th / 2
                            End If
                            ' hon must be more than 1 because the pitch divides by hon - 1. A
                            ' count of 0 or 1 draws no sections.
                            If hon > 1 Then
                                bar_x = x1 - fw / 2 + cx + th / 2
                                pitch = (fw - cx * 2 - th) / (hon - 1)

                                For i = 1 To hon
                                    If bar_x >= x1 Then

                                        Call Draw_Bar_Danmen("主筋", bky, th, bar_x, bar_y, "Center", "Center")
                                    End If
                                    bar_x = bar_x + pitch
                                Next i
                            End If
                        End If

                        ' top_y is the upper bar level, cx below the footing's top corner. When
                        ' Fnd_Bhou equals "Y" exactly, it is lowered by one top-bar size.
                        top_y = p1(2).Y - cx
                        If Fnd_Bhou = "Y" Then
                            Call Get_Draw_Bar_Kei(hky, hsw, hth)
                            top_y = p1(2).Y - cx - hth
                        End If

                        ' The top X bar ("STP") runs from x1 to just inside the right face. It
                        ' drops to three quarters of a bar above bot_y and then turns inward by
                        ' Bar_Tei(hkx, "15d"). Dashed lines at top_y and at bot_y mark the left
                        ' half, from cx inside the left face to x1.
                        If Len(Trim(hkx)) > 1 Then
                            If hnx > 0 Or hpx > 0 Then
                                PW(0) = x1
                                PW(1) = top_y
                                PW(2) = p1(2).X - cx + 0.5 * Draw_scale
                                PW(3) = PW(1)

                                Call Put_Draw_Element("STP", "線分", "緑", "実線", PW)
                                PW(0) = PW(2)
                                PW(1) = PW(3)
                                PW(2) = PW(0)
                                PW(3) = bot_y + th * 3 / 4
                                Call Put_Draw_Element("STP", "線分", "緑", "実線", PW)

                                PW(0) = PW(2)
                                PW(1) = PW(3)
                                PW(2) = PW(0) - Bar_Tei(hkx, "15d")
                                PW(3) = PW(1)

                                Call Put_Draw_Element("STP", "線分", "緑", "実線", PW)

                                PW(0) = p1(4).X + cx
                                PW(1) = top_y
                                PW(2) = x1
                                PW(3) = PW(1)

                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                PW(0) = p1(4).X + cx
                                PW(1) = bot_y
                                PW(2) = x1
                                PW(3) = PW(1)

                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                            End If
                        End If

                        ' Top Y bars follow the same count and pitch rule as the bottom bars.
                        ' Their spread is one unit wider and starts half a unit further left, so
                        ' the end bar meets the top X bar's corner. Right of x1 each bar is a
                        ' cross-section hanging from cx below the footing top; left of x1 each is
                        ' a dashed vertical from top_y down to bot_y.
                        If Len(Trim(hky)) > 1 Then
                            If hny > 0 Or hpy > 0 Then
                                Call Get_Draw_Bar_Kei(hky, hsw, hth)
                                hon = hny
                                If hon <= 0 Or hpy > 0 Then
                                    hon = Pit2Hon(hpy, fw)
                                End If
                                If hon > 1 Then
                                    bar_x = x1 - fw / 2 + cx + hth / 2 - 0.5 * Draw_scale
                                    pitch = (fw - cx * 2 + 1 * Draw_scale - hth) / (hon - 1)

                                    For i = 1 To hon
                                        If bar_x >= x1 Then

                                            Call Draw_Bar_Danmen("STP", hky, hth, bar_x, p1(2).Y - cx, "Center", "Top")
                                        Else
                                            PW(0) = bar_x
                                            PW(1) = top_y
                                            PW(2) = PW(0)
                                            PW(3) = bot_y

                                            Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                        End If
                                        bar_x = bar_x + pitch
                                    Next i
                                End If
                            End If
                        End If
                        ' Side bars (hkz) are spread over the height from bot_y up to cx below the
                        ' top corner. Only the inner positions, 2 to hon - 1, are drawn, and the
                        ' two end positions are skipped. Each inner bar gets a cross-section at
                        ' the right face and a dashed line across the left half. Example: a height
                        ' of 900 and 4 bars give a pitch of 300, with bars at 300 and 600 above
                        ' bot_y.
                        If Len(Trim(hkz)) > 1 Then
                            If hnz > 0 Or hpz > 0 Then
                                Call Get_Draw_Bar_Kei(hkz, hsw, hth)
                                hon = hnz
                                If hon <= 0 Or hpz > 0 Then
                                    hon = Pit2Hon(hpz, p1(2).Y - cx - bot_y)
                                End If
                                If hon > 1 Then
                                    pitch = (p1(2).Y - cx - bot_y) / (hon - 1)
                                    bar_y = bot_y + pitch

                                    For i = 2 To hon - 1
                                        Call Draw_Bar_Danmen("STP", hkz, hth, p1(2).X - cx + 0.5 * Draw_scale, bar_y, "Right", "Center")


                                        PW(0) = p1(4).X + cx
                                        PW(1) = bar_y
                                        PW(2) = x1
                                        PW(3) = PW(1)

                                        Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                        bar_y = bar_y + pitch

                                    Next i
                                End If
                            End If
                        End If

                        ' The first vertical dimension chain sits left of the section, snc beyond
                        ' Fnd_dew from the left face. It covers sai and stc under the footing,
                        ' then fdb, drx and dry measured up from the footing bottom, then kai
                        ' below everything. Each piece is drawn only when positive. dry gets its
                        ' own dimension, closer in, only when it differs from drx.
                        dim_x = p1(4).X - dew - snc
                        If sai > 0 Then
                            Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc - sai, snl + snk, sai, 270, "LR", "●", "", "MC", mh1, mw1, mk1)
                        End If
                        If stc > 0 Then

                            If sai <= 0 Then
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc, snl + snk, stc, 270, "LR", "●", "", "MR", mh1, mw1, mk1)
                            Else
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc, snl + snk, stc, 270, "R", "●", "", "MR", mh1, mw1, mk1)
                            End If
                        End If
                        If fdb > 0 Then

                            Call Draw_Dimension_Line2(dim_x, y1 - fdf, snl + snk, fdb, 270, "R", "●", "", "MC", mh1, mw1, mk1)
                        End If

                        If drx > 0 Then
                            If sai <= 0 And stc <= 0 Then
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf + fdb, snl + snk, drx, 270, "LR", "●", "", "MC", mh1, mw1, mk1)
                            Else
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf + fdb, snl + snk, drx, 270, "R", "●", "", "MC", mh1, mw1, mk1)
                            End If

                        End If

                        If drx <> dry Then
                            Call Draw_Dimension_Line2(dim_x, y1 - fdf + fdb, snl, dry, 270, "LR", "●", "", "MC", mh1, mw1, mk1)
                        End If

                        ' The last piece runs from the top of drx up to the ground line: fdf - fdb
                        ' - drx. Example: fdf 1500, fdb 100 and drx 400 give 1000.
                        If drx > 0 Then
                            Call Draw_Dimension_Line2(dim_x, y1 - fdf + fdb + drx, snl + snk, fdf - fdb - drx, 270, "R", "●", "", "MC", mh1, mw1, mk1)
                        End If

                        If kai > 0 Then
                            ' kai is measured below sai, which sits below stc, which sits directly
                            ' under the footing bottom, following the same order used for the
                            ' layer values handed to Draw_Chigyou.
                            Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc - sai - kai, snl + snk * 2, kai, 270, "LR", "●", "", "MC", mh1, mw1, mk1)
                        End If

                        ' The second chain sits snl + snk further out. It carries stc + sai as one
                        ' value and the full footing depth fdf from the footing bottom up to
                        ' ground.
                        dim_x = p1(4).X - dew - snc - snl - snk

                        If stc + sai > 0 Then
                            If kai > 0 Then

                                Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc - sai, snk, stc + sai, 270, "R", "●", "", "MC", mh1, mw1, mk1)
                            Else
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf - stc - sai, snk, stc + sai, 270, "LR", "●", "", "MC", mh1, mw1, mk1)
                            End If
                        End If


                        If fdf > 0 Then

                            Call Draw_Dimension_Line2(dim_x, y1 - fdf, snk, fdf, 270, "R", "●", "", "MC", mh1, mw1, mk1)
                        End If

                        ' Right of the section, snc beyond Fnd_dew, kcv is dimensioned up from the
                        ' footing bottom. Values of 150 or less use "MD" text placement instead of
                        ' "MC".
                        dim_x = p1(3).X + dew + snc

                        If kcv > 0 Then
                            If kcv > 150 Then
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf, snl, kcv, 90, "LR", "●", "", "MC", mh1, mw1, mk1)
                            Else
                                Call Draw_Dimension_Line2(dim_x, y1 - fdf, snl, kcv, 90, "LR", "●", "", "MD", mh1, mw1, mk1)
                            End If

                        End If

                        ' The bend length of the bottom X bar is dimensioned up from bot_y, using
                        ' its given text such as "20d" as the label.
                        If Len(go_side) > 1 Then
                            bar_len = Bar_Tei(bkx, go_side)
                            Call Draw_Dimension_Line2(dim_x, bot_y, snl, bar_len, 90, "LR", "●", go_side, "MC", mh1, mw1, mk1)

                        End If
                        ' Calc_Fnd_Plan returns points relative to the plan centre. They are moved
                        ' to x1 and to yr01(r) below the ground line, and all 8 outline slots and
                        ' all 9 pile slots are shifted.
                        For i = 0 To 7
                            f_p(i).X = x1 + f_p(i).X
                            f_p(i).Y = y1 - yr01(r) + f_p(i).Y
                        Next
                        For i = 0 To 8
                            k_p(i).X = x1 + k_p(i).X
                            k_p(i).Y = y1 - yr01(r) + k_p(i).Y
                        Next
                        tri_dy = 0
                        ' Calc_Fnd_Plan places a "三角" layout with the origin at the piles'
                        ' vertical centroid: the base row is kpy/3 below it and the apex 2·kpy/3
                        ' above. The middle of that span is kpy/6 above the origin. Subtracting
                        ' tri_dy = kpy/2 - kpy/3 = kpy/6 moves that middle onto the plan centre.
                        ' Example: kpy 1200 gives a tri_dy of 200.
                        If InStr(1, Fnd_Ftyp, "三角") Then

                            tri_dy = kpy / 2 - kpy / 3

                            For i = 0 To 7
                                f_p(i).Y = f_p(i).Y - tri_dy
                            Next
                            For i = 0 To 8
                                k_p(i).Y = k_p(i).Y - tri_dy
                            Next
                        End If
                        ' Draws each pile as a dashed circle of radius kku/2. Only the first ln
                        ' slots are drawn, so a count of 0 draws none.
                        For i = 0 To ln - 1
                            PW(0) = k_p(i).X
                            PW(1) = k_p(i).Y
                            PW(2) = kku / 2
                            Call Put_Draw_Element("杭", "円", "黒", "破線", PW)
                        Next

                        ' A depth dimension goes left of the plan. "杭" types get a wider offset
                        ' and an extra chain further left for the pile positions in Y.
                        dim_y = y1 - yr01(r) - fh / 2 - snc
                        dim_x = x1 - fw / 2 - snc

                        If InStr(1, Fnd_Ktyp, "直接") Then
                            Call Draw_Dimension_Line2(dim_x, y1 - yr01(r) - fh / 2, snl + snk, fh, 270, "LR", "●", "", "MC", mh1, mw1, mk1)

                        ElseIf InStr(1, Fnd_Ktyp, "杭") Then
                            Call Draw_Dimension_Line2(dim_x, y1 - yr01(r) - fh / 2, snl + snk * 2, fh, 270, "LR", "●", "", "MC", mh1, mw1, mk1)


                            PW(0) = dim_x - snl - snk
                            PW(1) = y1 - yr01(r) - fh / 2
                            PW(2) = PW(0)
                            PW(3) = PW(1) + fh

                            Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                            PW(0) = dim_x - snl - snk
                            PW(1) = y1 - yr01(r) - fh / 2
                            Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                            PW(0) = dim_x - snl - snk
                            PW(1) = y1 - yr01(r) + fh / 2

                            Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)

                            ' Here cr1 counts pile positions in Y. It is 1 without a Y pitch, and
                            ' the pile count when only a Y pitch exists. It is 2 for 8 or 6 piles
                            ' in "並列", 3 for any other count of 5 or more, and 2 otherwise.
                            cr1 = ln
                            If kpy <= 0 Then
                                cr1 = 1
                            ElseIf kpx <= 0 And kpy > 0 Then
                                cr1 = ln
                            ElseIf ln = 8 And InStr(1, Fnd_Ftyp, "並列") Then
                                cr1 = 2
                            ElseIf ln = 6 And InStr(1, Fnd_Ftyp, "並列") Then
                                cr1 = 2
                            ElseIf ln >= 5 Then
                                cr1 = 3
                            ElseIf ln <= 4 Then
                                cr1 = 2
                            End If

                            ' Ticks start ked above the lower edge of the plan and step up by kpy.
                            ' The first tick is labelled with ked below it and later ticks with
                            ' kpy below them. The last tick also gets keu above it, so a single
                            ' position shows both ked and keu.
                            dm_w = y1 - yr01(r) - fh / 2 + ked
                            For i = 1 To cr1
                                PW(0) = dim_x
                                PW(1) = dm_w
                                PW(2) = PW(0) - snl - snk
                                PW(3) = PW(1)

                                Call Put_Draw_Element("寸法", "線分", "黒", "実線", PW)
                                PW(0) = PW(2)
                                PW(1) = PW(3)

                                Call Put_Draw_Element("寸法", "点", "黒", "実線", PW)
                                If i = 1 Then
                                    txt = Format(ked, "#,##0")
                                    txt_w = moj_Width(txt, mh1, mw1, mk1)
                                    Call Put_Draw_Element_Text("寸法", txt, "Center", "Down", dim_x - snl - snk, dm_w - ked / 2, 90, mh1, mw1, mk1)
                                ElseIf i <= cr1 Then
                                    txt = Format(kpy, "#,##0")
                                    txt_w = moj_Width(txt, mh1, mw1, mk1)
                                    Call Put_Draw_Element_Text("寸法", txt, "Center", "Down", dim_x - snl - snk, dm_w - kpy / 2, 90, mh1, mw1, mk1)
                                End If

                                If i = cr1 Then
                                    txt = Format(keu, "#,##0")
                                    txt_w = moj_Width(txt, mh1, mw1, mk1)
                                    Call Put_Draw_Element_Text("寸法", txt, "Center", "Down", dim_x - snl - snk, dm_w + keu / 2, 90, mh1, mw1, mk1)
                                End If
                                dm_w = dm_w + kpy
                            Next
                        End If

                        ' Draws the plan outline by type: 4 corners for "四角", 6 for "三角", 5 for
                        ' "直角" and 8 for "六角". A type containing none of these strings draws no
                        ' outline.
                        If InStr(1, Fnd_Ftyp, "四角") Then
                            PW(0) = f_p(0).X
                            PW(1) = f_p(0).Y
                            PW(2) = f_p(1).X
                            PW(3) = f_p(1).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(1).X
                            PW(1) = f_p(1).Y
                            PW(2) = f_p(2).X
                            PW(3) = f_p(2).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(2).X
                            PW(1) = f_p(2).Y
                            PW(2) = f_p(3).X
                            PW(3) = f_p(3).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(3).X
                            PW(1) = f_p(3).Y
                            PW(2) = f_p(0).X
                            PW(3) = f_p(0).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                        ElseIf InStr(1, Fnd_Ftyp, "三角") Then
                            PW(0) = f_p(0).X
                            PW(1) = f_p(0).Y
                            PW(2) = f_p(1).X
                            PW(3) = f_p(1).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(1).X
                            PW(1) = f_p(1).Y
                            PW(2) = f_p(2).X
                            PW(3) = f_p(2).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(2).X
                            PW(1) = f_p(2).Y
                            PW(2) = f_p(3).X
                            PW(3) = f_p(3).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(3).X
                            PW(1) = f_p(3).Y
                            PW(2) = f_p(4).X
                            PW(3) = f_p(4).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(4).X
                            PW(1) = f_p(4).Y
                            PW(2) = f_p(5).X
                            PW(3) = f_p(5).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(5).X
                            PW(1) = f_p(5).Y
                            PW(2) = f_p(0).X
                            PW(3) = f_p(0).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)

                        ElseIf InStr(1, Fnd_Ftyp, "直角") Then
                            PW(0) = f_p(0).X
                            PW(1) = f_p(0).Y
                            PW(2) = f_p(1).X
                            PW(3) = f_p(1).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(1).X
                            PW(1) = f_p(1).Y
                            PW(2) = f_p(2).X
                            PW(3) = f_p(2).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(2).X
                            PW(1) = f_p(2).Y
                            PW(2) = f_p(3).X
                            PW(3) = f_p(3).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(3).X
                            PW(1) = f_p(3).Y
                            PW(2) = f_p(4).X
                            PW(3) = f_p(4).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(4).X
                            PW(1) = f_p(4).Y
                            PW(2) = f_p(0).X
                            PW(3) = f_p(0).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)


                        ElseIf InStr(1, Fnd_Ftyp, "六角") Then
                            PW(0) = f_p(0).X
                            PW(1) = f_p(0).Y
                            PW(2) = f_p(1).X
                            PW(3) = f_p(1).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(1).X
                            PW(1) = f_p(1).Y
                            PW(2) = f_p(2).X
                            PW(3) = f_p(2).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(2).X
                            PW(1) = f_p(2).Y
                            PW(2) = f_p(3).X
                            PW(3) = f_p(3).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(3).X
                            PW(1) = f_p(3).Y
                            PW(2) = f_p(4).X
                            PW(3) = f_p(4).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(4).X
                            PW(1) = f_p(4).Y
                            PW(2) = f_p(5).X
                            PW(3) = f_p(5).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(5).X
                            PW(1) = f_p(5).Y
                            PW(2) = f_p(6).X
                            PW(3) = f_p(6).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(6).X
                            PW(1) = f_p(6).Y
                            PW(2) = f_p(7).X
                            PW(3) = f_p(7).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                            PW(0) = f_p(7).X
                            PW(1) = f_p(7).Y
                            PW(2) = f_p(0).X
                            PW(3) = f_p(0).Y
                            Call Put_Draw_Element("ｺﾝｸﾘｰﾄ", "線分", "黒", "実線", PW)
                        End If

                        ' The column in plan is a rectangle with both diagonals when cdx and cdy
                        ' are positive. When cdy is 0 or less it is a circle of diameter cdx with
                        ' the diagonals of its inscribed square. Both forms are offset by cex and
                        ' cey and by tri_dy.
                        If cdx > 0 And cdy > 0 Then
                            PW(0) = x1 + cex - cdx / 2
                            PW(1) = y1 - yr01(r) + cey - cdy / 2 - tri_dy
                            PW(2) = cdx
                            PW(3) = cdy

                            Call Put_Draw_Element("柱型", "四角", "黒", "実線", PW)
                            PW(0) = x1 + cex - cdx / 2
                            PW(1) = y1 - yr01(r) + cey - cdy / 2 - tri_dy
                            PW(2) = PW(0) + cdx
                            PW(3) = PW(1) + cdy

                            Call Put_Draw_Element("柱型", "線分", "黒", "実線", PW)
                            PW(0) = x1 + cex - cdx / 2
                            PW(1) = y1 - yr01(r) + cey + cdy / 2 - tri_dy
                            PW(2) = PW(0) + cdx
                            PW(3) = PW(1) - cdy

                            Call Put_Draw_Element("柱型", "線分", "黒", "実線", PW)

                        ElseIf cdx > 0 And cdy <= 0 Then
                            PW(0) = x1 + cex
                            PW(1) = y1 - yr01(r) + cey - tri_dy
                            PW(2) = cdx / 2
                            Call Put_Draw_Element("柱型", "円", "黒", "実線", PW)

                            ' 1.4142 approximates √2, so each corner offset is cdx/2/√2 and the
                            ' diagonal ends lie on the circle. Example: cdx 600 gives offsets of
                            ' about 212.
                            PW(0) = x1 + cex - cdx / 2 / 1.4142
                            PW(1) = y1 - yr01(r) + cey - cdx / 2 / 1.4142 - tri_dy
                            PW(2) = PW(0) + cdx / 1.4142
                            PW(3) = PW(1) + cdx / 1.4142

                            Call Put_Draw_Element("柱型", "線分", "黒", "実線", PW)
                            PW(0) = x1 + cex - cdx / 2 / 1.4142
                            PW(1) = y1 - yr01(r) + cey + cdx / 2 / 1.4142 - tri_dy
                            PW(2) = PW(0) + cdx / 1.4142
                            PW(3) = PW(1) - cdx / 1.4142

                            Call Put_Draw_Element("柱型", "線分", "黒", "実線", PW)
                        End If

                        ' Plan bars for "四角": bottom X bars are solid from x1 rightwards, and
                        ' bottom Y bars are drawn only at or right of x1. Top X bars are dashed
                        ' from x1 leftwards, and top Y bars are drawn only left of x1. Unlike the
                        ' section, a positive count wins here, and the pitch is used only when the
                        ' count is 0 or less.
                        If InStr(1, Fnd_Ftyp, "四角") Then
                            If Len(Trim(bkx)) > 1 Then
                                If bnx > 0 Or bpx > 0 Then
                                    hon = bnx
                                    If hon <= 0 And bpx > 0 Then
                                        hon = Pit2Hon(bpx, fh)

                                    End If
                                    If hon > 1 Then
                                        ' Example: fh 1500, cx 80 and 7 bars give a pitch of (1500
                                        ' - 160)/6 ≈ 223.3, with the first bar 80 above the lower
                                        ' edge.
                                        pitch = (fh - cx * 2) / (hon - 1)

                                        bar_y = y1 - yr01(r) - fh / 2 + cx
                                        For i = 1 To hon
                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = x1 + fw / 2 - cx
                                            PW(3) = PW(1)

                                            ' For "杭" types, the first and last X bars are
                                            ' lengthened by 0.5 and 0.3 units respectively.
                                            If InStr(1, Fnd_Ktyp, "杭") Then
                                                If i = 1 Then
                                                    PW(2) = PW(2) + 0.5 * Draw_scale
                                                ElseIf i = hon Then
                                                    PW(2) = PW(2) + 0.3 * Draw_scale
                                                End If
                                            End If
                                            Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            bar_y = bar_y + pitch
                                        Next
                                    End If
                                End If
                            End If
                            If Len(Trim(bky)) > 1 Then
                                If bny > 0 Or bpy > 0 Then
                                    hon = bny
                                    If hon <= 0 And bpy > 0 Then
                                        hon = Pit2Hon(bpy, fw)

                                    End If
                                    If hon > 1 Then
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        bar_x = x1 - fw / 2 + cx

                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = y1 - yr01(r) - fh / 2 + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh - cx * 2
                                            If PW(0) >= x1 Then
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                            ' For "杭" types, the last Y bar gets two extra lines
                                            ' just right of it, 0.5 and 0.3 units out. They run
                                            ' Bar_Tei(bkx, "L2") up from the lower inset line and
                                            ' down from the upper inset line.
                                            If InStr(1, Fnd_Ktyp, "杭") Then
                                                If i = hon Then
                                                    PW(0) = bar_x + 0.5 * Draw_scale
                                                    PW(1) = PW(1)
                                                    PW(2) = PW(0)
                                                    PW(3) = PW(1) + Bar_Tei(bkx, "L2")
                                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                                    PW(0) = bar_x + 0.3 * Draw_scale
                                                    PW(1) = y1 - yr01(r) + fh / 2 - cx
                                                    PW(2) = PW(0)
                                                    PW(3) = PW(1) - Bar_Tei(bkx, "L2")
                                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                                End If
                                            End If

                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If
                            If Len(Trim(hkx)) > 1 Then
                                If hnx > 0 Or hpx > 0 Then
                                    hon = hnx
                                    If hon <= 0 And hpx > 0 Then
                                        hon = Pit2Hon(hpx, fh)

                                    End If
                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        bar_y = y1 - yr01(r) - fh / 2 + cx
                                        For i = 1 To hon
                                            PW(0) = x1
                                            PW(1) = bar_y
                                            ' Top X bars run leftward from x1 to cx inside the
                                            ' left edge, as dashed lines.
                                            PW(2) = PW(0) - fw / 2 + cx
                                            PW(3) = PW(1)
                                            Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            bar_y = bar_y + pitch
                                        Next
                                    End If
                                End If
                            End If
                            If Len(Trim(hky)) > 1 Then
                                If hny > 0 Or hpy > 0 Then
                                    hon = hny
                                    If hon <= 0 And hpy > 0 Then
                                        hon = Pit2Hon(hpy, fw)

                                    End If
                                    If hon > 1 Then
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        bar_x = x1 - fw / 2 + cx
                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = y1 - yr01(r) - fh / 2 + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh - cx * 2
                                            ' Top Y bars are kept only left of x1; a bar exactly
                                            ' on x1 belongs to the bottom layer.
                                            If PW(0) < x1 Then
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If

                        ElseIf InStr(1, Fnd_Ftyp, "直角") Then
                            ' For "直角", the ex and ey values set inset lines cx inside the top
                            ' edge (ey0), the bottom edge (ey1), the left edge (ex2) and the right
                            ' edge (ex3). l0–l1 is the slanted edge f_p(1)–f_p(2) moved by -cx
                            ' through Parallel_Line. Each bar stops at the nearer of a straight
                            ' inset line and the slanted one.
                            ex0 = f_p(0).X
                            ex1 = f_p(2).X
                            ey0 = f_p(0).Y - cx
                            ey01 = ey0
                            ex00 = ex0
                            ex11 = ex1
                            ey1 = f_p(4).Y + cx
                            ey11 = ey1
                            ex2 = f_p(0).X + cx
                            ex22 = ex2
                            ey2 = f_p(4).Y
                            ey22 = f_p(0).Y
                            ex3 = f_p(3).X - cx
                            ex33 = ex3
                            ey3 = ey2
                            ey33 = ey22

                            sx0 = f_p(1).X
                            sy0 = f_p(1).Y
                            sx1 = f_p(2).X
                            sy1 = f_p(2).Y
                            Call Parallel_Line(-cx, sx0, sy0, sx1, sy1, l0x, l0y, l1x, l1y)

                            If Len(Trim(bkx)) > 1 Then
                                If bnx > 0 Or bpx > 0 Then
                                    hon = bnx
                                    If hon <= 0 And bpx > 0 Then
                                        hon = Pit2Hon(bpx, fh)

                                    End If
                                    ' Bottom X bars run from x1 to the smaller X of the right
                                    ' inset line and the slanted inset line. A bar with no
                                    ' positive length is skipped.
                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        bar_y = y1 - yr01(r) - fh / 2 + cx
                                        For i = 1 To hon
                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = x1 + fw / 2
                                            PW(3) = PW(1)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex3, ey3, ex33, ey33, wx, wy)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, wx1, wy)
                                            PW(2) = wx
                                            If wx1 < wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(2) - PW(0) > 0 Then
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            ' After the last X bar, the code draws the stretch of
                                            ' the slanted inset line from the centre line x1 to
                                            ' the right inset line.
                                            If i = hon Then

                                                Call Intersection_Point(x1, y1, x1, y1 - yr01(r) - fh / 2, l0x, l0y, l1x, l1y, _
                                                    wx, wy)

                                                Call Intersection_Point(ex3, ey3, ex33, ey33, l0x, l0y, l1x, l1y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            ' Bottom Y bars at or right of x1 start cx above the lower edge. Their
                            ' initial end point only sets the direction: the end becomes the lower
                            ' of the top inset line's crossing and the slanted inset line's
                            ' crossing.
                            If Len(Trim(bky)) > 1 Then
                                If bny > 0 Or bpy > 0 Then
                                    hon = bny
                                    If hon <= 0 And bpy > 0 Then
                                        hon = Pit2Hon(bpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = y1 - yr01(r) - fh / 2 + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            If bar_x >= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, _
                                                    wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, _
                                                    wx, wy1)
                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then

                                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If
                            ' Top X bars (dashed) start cx inside the left edge and end at the
                            ' nearer of the centre line x1 and the slanted inset line.
                            If Len(Trim(hkx)) > 1 Then
                                If hnx > 0 Or hpx > 0 Then
                                    hon = hnx
                                    If hon <= 0 And hpx > 0 Then
                                        hon = Pit2Hon(hpx, fh)
                                    End If

                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        bar_y = y1 - yr01(r) - fh / 2 + cx
                                        For i = 1 To hon
                                            PW(0) = x1 - fw / 2 + cx
                                            PW(1) = bar_y
                                            PW(2) = x1 + fw / 2
                                            PW(3) = PW(1)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), x1, y1, x1, y1 - yr01(r) - fh / 2, _
                                                wx, wy)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, _
                                                wx1, wy)
                                            PW(2) = wx
                                            If wx1 < wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(2) - PW(0) > 0 Then


                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            ' After the last top X bar, the code draws the slanted
                                            ' inset line from x1 to the top inset line.
                                            If i = hon Then
                                                Call Intersection_Point(x1, y1, x1, y1 - yr01(r) - fh / 2, _
                                                    l0x, l0y, l1x, l1y, wx, wy)
                                                Call Intersection_Point(ex0, ey0, ex1, ey01, l0x, l0y, l1x, l1y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            ' Top Y bars at or left of x1 are clipped the same way as the bottom Y
                            ' bars, against the top inset line and the slanted inset line.
                            If Len(Trim(hky)) > 1 Then
                                If hny > 0 Or hpy > 0 Then
                                    hon = hny
                                    If hon <= 0 And hpy > 0 Then
                                        hon = Pit2Hon(hpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = y1 - yr01(r) - fh / 2 + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            If bar_x <= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, wx, wy1)
                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then
                                                    Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If

                        ElseIf InStr(1, Fnd_Ftyp, "三角") Then

                            ' For "三角", the inset lines are set as for "直角", but from the corners
                            ' of this six-point outline. l0–l1 follows the right slanted edge
                            ' f_p(1)–f_p(2) and l2–l3 follows the left slanted edge f_p(0)–f_p(5),
                            ' moved by -cx and +cx.
                            ex0 = f_p(4).X
                            ex1 = f_p(3).X
                            ey0 = f_p(0).Y - cx
                            ey01 = ey0
                            ex00 = ex0
                            ex11 = ex1
                            ey1 = f_p(4).Y + cx
                            ey11 = ey1
                            ex2 = f_p(4).X + cx
                            ex22 = ex2
                            ey2 = f_p(4).Y
                            ey22 = f_p(0).Y
                            ex3 = f_p(3).X - cx
                            ex33 = ex3
                            ey3 = ey2
                            ey33 = ey22
                            sx0 = f_p(1).X
                            sy0 = f_p(1).Y
                            sx1 = f_p(2).X
                            sy1 = f_p(2).Y
                            Call Parallel_Line(-cx, sx0, sy0, sx1, sy1, l0x, l0y, l1x, l1y)
                            sx0 = f_p(0).X
                            sy0 = f_p(0).Y
                            sx1 = f_p(5).X
                            sy1 = f_p(5).Y
                            Call Parallel_Line(cx, sx0, sy0, sx1, sy1, l2x, l2y, l3x, l3y)

                            If Len(Trim(bkx)) > 1 Then
                                If bnx > 0 Or bpx > 0 Then
                                    hon = bnx
                                    If hon <= 0 And bpx > 0 Then
                                        hon = Pit2Hon(bpx, fh)
                                    End If

                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        ' Bottom X bars start cx above the lower edge f_p(3),
                                        ' which already includes the tri_dy shift.
                                        bar_y = f_p(3).Y + cx
                                        For i = 1 To hon

                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = x1 + fw / 2
                                            PW(3) = PW(1)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex3, ey3, ex33, ey33, wx, wy)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, wx1, wy)
                                            PW(2) = wx
                                            If wx1 < wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(2) - PW(0) > 0 Then
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            ' After the last X bar, the code draws the right
                                            ' slanted inset line from the top inset line to the
                                            ' right inset line.
                                            If i = hon Then

                                                Call Intersection_Point(ex0, ey0, ex1, ey01, l0x, l0y, l1x, l1y, wx, wy)
                                                Call Intersection_Point(ex3, ey3, ex33, ey33, l0x, l0y, l1x, l1y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            If Len(Trim(bky)) > 1 Then
                                If bny > 0 Or bpy > 0 Then
                                    hon = bny
                                    If hon <= 0 And bpy > 0 Then
                                        hon = Pit2Hon(bpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)

                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = f_p(3).Y + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            If bar_x >= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, wx, wy1)
                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then

                                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If
                            ' Top X bars run leftward from x1 and stop at the larger X of the left
                            ' inset line and the left slanted inset line. The comparison is
                            ' reversed because these bars run toward smaller X.
                            If Len(Trim(hkx)) > 1 Then
                                If hnx > 0 Or hpx > 0 Then
                                    hon = hnx
                                    If hon <= 0 And hpx > 0 Then
                                        hon = Pit2Hon(hpx, fh)
                                    End If

                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        bar_y = f_p(3).Y + cx
                                        For i = 1 To hon
                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = PW(0) - fw / 2
                                            PW(3) = PW(1)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex2, ey2, ex22, ey22, wx, wy)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l2x, l2y, l3x, l3y, wx1, wy)
                                            PW(2) = wx
                                            If wx1 > wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(0) - PW(2) > 0 Then


                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            ' After the last top X bar, the code draws the left
                                            ' slanted inset line from the left inset line to the
                                            ' top inset line.
                                            If i = hon Then

                                                Call Intersection_Point(ex2, ey2, ex22, ey22, l2x, l2y, l3x, l3y, wx, wy)
                                                Call Intersection_Point(ex0, ey0, ex1, ey01, l2x, l2y, l3x, l3y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            ' Top Y bars start from f_p(4). In this outline f_p(4) has the same
                            ' height as f_p(3), so the top Y bars start at the same level as the
                            ' bottom Y bars.
                            If Len(Trim(hky)) > 1 Then
                                If hny > 0 Or hpy > 0 Then
                                    hon = hny
                                    If hon <= 0 And hpy > 0 Then
                                        hon = Pit2Hon(hpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = f_p(4).Y + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            If bar_x <= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l2x, l2y, l3x, l3y, wx, wy1)
                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then
                                                    Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If

                        ElseIf InStr(1, Fnd_Ftyp, "六角") Then
                            ' For "六角", each of the four slanted edges gets an inset line. l0–l1
                            ' is upper right from f_p(1)–f_p(2), l2–l3 upper left from
                            ' f_p(0)–f_p(7), l4–l5 lower right from f_p(3)–f_p(4), and l6–l7 lower
                            ' left from f_p(6)–f_p(5). ex0 and ex1 are the left and right side X
                            ' values, used with the top (ey0) and bottom (ey1) inset heights.
                            ex0 = f_p(7).X
                            ex1 = f_p(2).X
                            ey0 = f_p(0).Y - cx
                            ey01 = ey0
                            ex00 = ex0
                            ex11 = ex1
                            ey1 = f_p(5).Y + cx
                            ey11 = ey1
                            ex2 = f_p(6).X + cx
                            ex22 = ex2
                            ey2 = f_p(5).Y
                            ey22 = f_p(0).Y
                            ex3 = f_p(3).X - cx
                            ex33 = ex3
                            ey3 = ey2
                            ey33 = ey22
                            sx0 = f_p(1).X
                            sy0 = f_p(1).Y
                            sx1 = f_p(2).X
                            sy1 = f_p(2).Y
                            Call Parallel_Line(-cx, sx0, sy0, sx1, sy1, l0x, l0y, l1x, l1y)
                            sx0 = f_p(0).X
                            sy0 = f_p(0).Y
                            sx1 = f_p(7).X
                            sy1 = f_p(7).Y
                            Call Parallel_Line(cx, sx0, sy0, sx1, sy1, l2x, l2y, l3x, l3y)
                            sx0 = f_p(3).X
                            sy0 = f_p(3).Y
                            sx1 = f_p(4).X
                            sy1 = f_p(4).Y
                            Call Parallel_Line(-cx, sx0, sy0, sx1, sy1, l4x, l4y, l5x, l5y)
                            sx0 = f_p(6).X
                            sy0 = f_p(6).Y
                            sx1 = f_p(5).X
                            sy1 = f_p(5).Y
                            Call Parallel_Line(cx, sx0, sy0, sx1, sy1, l6x, l6y, l7x, l7y)

                            If Len(Trim(bkx)) > 1 Then
                                If bnx > 0 Or bpx > 0 Then
                                    hon = bnx
                                    If hon <= 0 And bpx > 0 Then
                                        hon = Pit2Hon(bpx, fh)
                                    End If

                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        bar_y = f_p(4).Y + cx
                                        For i = 1 To hon

                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = x1 + fw / 2
                                            PW(3) = PW(1)
                                            ' X bars above the plan centre are clipped against the
                                            ' upper-right inset line, and those at or below it
                                            ' against the lower-right one. After the first bar the
                                            ' lower-right inset line is drawn between the bottom
                                            ' and right inset lines. After the last bar the
                                            ' upper-right one is drawn between the top and right
                                            ' inset lines.
                                            y_mid = y1 - yr01(r)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex3, ey3, ex33, ey33, wx, wy)

                                            If bar_y > y_mid Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, wx1, wy)
                                            Else
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l4x, l4y, l5x, l5y, wx1, wy)
                                            End If
                                            PW(2) = wx
                                            If wx1 < wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(2) - PW(0) > 0 Then
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            If i = 1 Then


                                                Call Intersection_Point(ex00, ey1, ex11, ey11, l4x, l4y, l5x, l5y, wx, wy)
                                                Call Intersection_Point(ex3, ey3, ex33, ey33, l4x, l4y, l5x, l5y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            ElseIf i = hon Then
                                                Call Intersection_Point(ex0, ey0, ex1, ey01, l0x, l0y, l1x, l1y, wx, wy)
                                                Call Intersection_Point(ex3, ey3, ex33, ey33, l0x, l0y, l1x, l1y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1

                                                Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            If Len(Trim(bky)) > 1 Then
                                If bny > 0 Or bpy > 0 Then
                                    hon = bny
                                    If hon <= 0 And bpy > 0 Then
                                        hon = Pit2Hon(bpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)

                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = f_p(3).Y + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            ' Bottom Y bars right of x1 are clipped at both ends.
                                            ' The start rises to the higher of the bottom inset
                                            ' line and the lower-right inset line. The end drops
                                            ' to the lower of the top inset line and the
                                            ' upper-right inset line.
                                            If bar_x >= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex00, ey1, ex11, ey11, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l4x, l4y, l5x, l5y, wx, wy1)
                                                PW(1) = wy
                                                If wy1 > wy Then
                                                    PW(1) = wy1
                                                End If

                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, _
                                                    wx, wy)

                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l0x, l0y, l1x, l1y, _
                                                    wx, wy1)

                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then

                                                    Call Put_Draw_Element("主筋", "線分", "緑", "実線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If

                            If Len(Trim(hkx)) > 1 Then
                                If hnx > 0 Or hpx > 0 Then
                                    hon = hnx
                                    If hon <= 0 And hpx > 0 Then
                                        hon = Pit2Hon(hpx, fh)
                                    End If

                                    If hon > 1 Then
                                        pitch = (fh - cx * 2) / (hon - 1)
                                        ' Top X bars run leftward from x1. They use the upper-left
                                        ' inset line above the plan centre and the lower-left one
                                        ' at or below it, and keep the larger X so that they stop
                                        ' at the first line they meet.
                                        bar_y = f_p(5).Y + cx
                                        For i = 1 To hon
                                            PW(0) = x1
                                            PW(1) = bar_y
                                            PW(2) = PW(0) - fw / 2
                                            PW(3) = PW(1)
                                            y_mid = y1 - yr01(r)
                                            Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex2, ey2, ex22, ey22, wx, wy)

                                            If bar_y > y_mid Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l2x, l2y, l3x, l3y, wx1, wy)
                                            Else
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l6x, l6y, l7x, l7y, wx1, wy)
                                            End If
                                            PW(2) = wx
                                            If wx1 > wx Then
                                                PW(2) = wx1
                                            End If
                                            If PW(0) - PW(2) > 0 Then
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                            bar_y = bar_y + pitch
                                            ' The first top X bar adds the lower-left inset line
                                            ' between the left and bottom inset lines. The last
                                            ' adds the upper-left inset line between the left and
                                            ' top inset lines.
                                            If i = 1 Then


                                                Call Intersection_Point(ex2, ey2, ex22, ey22, l6x, l6y, l7x, l7y, wx, wy)
                                                Call Intersection_Point(ex00, ey1, ex11, ey11, l6x, l6y, l7x, l7y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            ElseIf i = hon Then

                                                Call Intersection_Point(ex2, ey2, ex22, ey22, l2x, l2y, l3x, l3y, wx, wy)

                                                Call Intersection_Point(ex0, ey0, ex1, ey01, l2x, l2y, l3x, l3y, wx1, wy1)
                                                PW(0) = wx
                                                PW(1) = wy
                                                PW(2) = wx1
                                                PW(3) = wy1
                                                Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            If Len(Trim(hky)) > 1 Then
                                If hny > 0 Or hpy > 0 Then
                                    hon = hny
                                    If hon <= 0 And hpy > 0 Then
                                        hon = Pit2Hon(hpy, fw)
                                    End If

                                    If hon > 1 Then
                                        bar_x = x1 - fw / 2 + cx
                                        pitch = (fw - cx * 2) / (hon - 1)
                                        For i = 1 To hon
                                            PW(0) = bar_x
                                            PW(1) = f_p(4).Y + cx
                                            PW(2) = PW(0)
                                            PW(3) = PW(1) + fh / 2 - cx
                                            ' Top Y bars left of x1 are clipped at both ends,
                                            ' against the upper-left and lower-left inset lines
                                            ' and the top and bottom inset lines.
                                            If bar_x <= x1 Then
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex0, ey0, ex1, ey01, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l2x, l2y, l3x, l3y, wx, wy1)
                                                PW(3) = wy
                                                If wy1 < wy Then
                                                    PW(3) = wy1
                                                End If
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), ex00, ey1, ex11, ey11, wx, wy)
                                                Call Intersection_Point(PW(0), PW(1), PW(2), PW(3), l6x, l6y, l7x, l7y, wx, wy1)
                                                PW(1) = wy
                                                If wy1 > wy Then
                                                    PW(1) = wy1
                                                End If
                                                If PW(3) - PW(1) > 0 Then
                                                    Call Put_Draw_Element("STP", "線分", "緑", "破線", PW)
                                                End If
                                            End If
                                            bar_x = bar_x + pitch
                                        Next
                                    End If
                                End If
                            End If
                        End If
                        ' A dash-dot centre line runs from the bottom of the label strip down
                        ' through the full row height.
                        PW(0) = x1
                        PW(1) = yr02 - dw
                        PW(2) = x1
                        PW(3) = yr02 - dh(r)

                        Call Put_Draw_Element("ﾘｽﾄ枠", "線分", "ブルー", "一点鎖線", PW)
                        ' The label box width comes from the label length plus 4 characters,
                        ' halved: (n·mw0 + (n - 1)·mk0)·0.5. Example: a 3-character label with mw0
                        ' 350 and mk0 50 gives n = 7 and (2450 + 300)·0.5 = 1375. The box is
                        ' centred on x1 and fills the label strip's height.
                        moj_n = Len(Trim(f_u(c, r))) + 4
                        lbl_w = (moj_n * mw0 + (moj_n - 1) * mk0) * 0.5

                        PW(0) = x1 - lbl_w / 2
                        PW(1) = yr02 - dw
                        PW(2) = lbl_w
                        PW(3) = dw

                        Call Put_Draw_Element("ﾘｽﾄ枠", "四角", "緑", "実線", PW)

                        Call Put_Draw_Element_Text("ﾘｽﾄ枠", Trim(f_u(c, r)), "Center", "Center", x1, yr02 - dw / 2, 0, mh0, mw0, mk0)


                        ' The pile note placed right of the label starts with the pile count. When
                        ' a pile record is named, "節" types add three sizes, "鋼管" types one or
                        ' two, and others each size that differs from the one before it. Without a
                        ' named record, Fnd_kku is added when kku is positive. "φ" is always
                        ' appended.
                        If ln > 0 Then
                            ketu = Trim(Fnd_k_n)
                            If Len(Trim(Fnd_knam)) > 0 Then
                                Call Kui_Ele_Get(Trim(Fnd_knam))
                                If InStr(1, Kui_Ktyp, "節") Then
                                    ketu = ketu & "-" & Trim(Kui_kku) & "～" & Trim(Kui_kkf) & "～" & Trim(Kui_kkc)
                                ElseIf InStr(1, Kui_Ktyp, "鋼管") Then
                                    If Len(Trim(Kui_kkh)) > 0 Then
                                        ketu = ketu & "-" & Trim(Kui_kku) & "～" & Trim(Kui_kkh)
                                    Else
                                        ketu = ketu & "-" & Trim(Kui_kku)
                                    End If
                                Else
                                    If Len(Trim(Kui_kku)) > 0 Then
                                        ketu = ketu & "-" & Trim(Kui_kku)
                                    End If
                                    If Len(Trim(Kui_kkc)) > 0 And Kui_kku <> Kui_kkc Then
                                        ketu = ketu & "～" & Trim(Kui_kkc)
                                    End If

                                    If Len(Trim(Kui_kkd)) > 0 And Kui_kkc <> Kui_kkd Then
                                        ketu = ketu & "～" & Trim(Kui_kkd)
                                    End If
                                End If
                            ElseIf kku > 0 Then
                                ketu = ketu & "-" & Trim(Fnd_kku)
                            End If

                            Call Put_Draw_Element_Text("ﾘｽﾄ枠", ketu & "φ", "Left", "Center", x1 + lbl_w / 2 + p / 2, yr02 - dw / 2, 0, mh1, mw1, mk1)
                        End If

                        ' Moves past this cell plus a gap of p. Skipped cells never reach this
                        ' line, so they add no width.
                        x_max = x_max + fnd_w + p
                    End If
                Next c
                ' The row's ground line runs from x_start to the end of the last drawn cell, with
                ' a "GL" mark p in from its left end. y1 is the same for every cell in the row.
                PW(0) = x_start
                PW(1) = y1
                PW(2) = x_max
                PW(3) = PW(1)

                Call Put_Draw_Element("ﾘｽﾄ枠", "線分", "ブルー", "一点鎖線", PW)
                Call Draw_GL_kigou(PW(0) + p, PW(1), "U", 3, "GL", mh1, mw1, mk1)
                ' The next row starts dh(r) + p lower. With a row height of 0, only the gap p is
                ' left between the two ground lines.
                yr02 = yr02 - dh(r) - p
            Next r

        End If

    End Sub
    '----------------------------------------------------------------------
    Public Sub Calc_Fnd_Plan(ByRef t_p As String, ByRef k_n As Double, _
        ByRef p_x As Double, ByRef p_y As Double, ByRef e_l As Double, ByRef e_r As Double, ByRef e_d As Double, _
        ByRef e_u As Double, ByRef f_x As Double, ByRef f_y As Double, _
        ByRef f_p() As Point, ByRef k_p() As Point)

        ' Computes, relative to the plan centre, the footing outline f_p (up to 8 points) and the
        ' pile centres k_p for the layout named by t_p. The inputs are the pile count k_n, the
        ' pitches p_x and p_y, and the edge distances e_l, e_r, e_d and e_u. In most branches with
        ' piles, f_x and f_y are overwritten through ByRef with the size implied by those
        ' distances. Outlines with fewer than 8 corners fill the spare slots with copies of
        ' f_p(0).
        Dim i As Short
        Dim kn As Short
        Dim px As Double
        Dim py As Double
        Dim el As Double
        Dim er As Double
        Dim ed As Double
        Dim eu As Double
        Dim ta As Double
        Dim da As Double
        Dim l0x As Double
        Dim l0y As Double
        Dim l1x As Double
        Dim l1y As Double
        Dim l2x As Double
        Dim l2y As Double
        Dim l3x As Double
        Dim l3y As Double
        Dim l4x As Double
        Dim l4y As Double
        Dim l5x As Double
        Dim l5y As Double
        Dim l6x As Double
        Dim l6y As Double
        Dim l7x As Double
        Dim l7y As Double
        Dim l8x As Double
        Dim l8y As Double
        Dim l9x As Double
        Dim l9y As Double
        Dim wx As Double
        Dim wy As Double
        Dim x0 As Double
        Dim y0 As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim x2 As Double
        Dim y2 As Double
        Dim x3 As Double
        Dim y3 As Double
        Dim x4 As Double
        Dim y4 As Double
        Dim x5 As Double
        Dim y5 As Double
        Dim x6 As Double
        Dim y6 As Double
        Dim x7 As Double
        Dim y7 As Double

        ' kn is a Short copy of the count and is used only for the 0 and 1 tests. Later branches
        ' compare k_n itself. The type tests run in a fixed order, so a name matching several of
        ' them takes the first branch that matches.
        kn = Val(k_n)
        px = Val(p_x)
        py = Val(p_y)
        el = Val(e_l)
        er = Val(e_r)
        ed = Val(e_d)
        eu = Val(e_u)

        ' With no piles, the outline is an f_x by f_y rectangle centred on the origin. f_x, f_y
        ' and k_p keep the values they were given.
        If kn = 0 Then
            f_p(0).X = -f_x / 2
            f_p(0).Y = f_y / 2
            f_p(1).X = f_x / 2
            f_p(1).Y = f_y / 2
            f_p(2).X = f_x / 2
            f_p(2).Y = -f_y / 2
            f_p(3).X = -f_x / 2
            f_p(3).Y = -f_y / 2
            f_p(4) = f_p(0)
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)
        ElseIf kn = 1 Then

            ' With one pile, the footing is sized from the edge distances alone, and the pile sits
            ' e_l from the left edge and e_u from the top edge. Example: e_l 500, e_r 700, e_d 600
            ' and e_u 400 give a 1200 by 1000 footing with the pile at (-100, 100).
            f_x = e_l + e_r
            f_y = e_d + e_u
            f_p(0).X = -f_x / 2
            f_p(0).Y = f_y / 2
            f_p(1).X = f_p(0).X + f_x
            f_p(1).Y = f_p(0).Y
            f_p(2).X = f_p(1).X
            f_p(2).Y = f_p(0).Y - f_y
            f_p(3).X = f_p(0).X
            f_p(3).Y = f_p(2).Y
            f_p(4) = f_p(0)
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)
            k_p(0).X = f_p(0).X + e_l
            k_p(0).Y = f_p(0).Y - e_u

        ElseIf InStr(1, t_p, "直角", vbBinaryCompare) Then
            ' For "直角", the footing is one pitch plus the edges in each direction. Its upper-right
            ' corner is cut by a line parallel to the one through (p_x, -p_y) and (-p_x, p_y),
            ' offset by -e_r. f_p(1) and f_p(2) are where that line meets the top edge and the
            ' right edge. Example: p_x 1000 with e_l and e_r 500 gives f_x 2000.
            f_x = e_l + e_r + p_x * 1
            f_y = e_d + e_u + p_y * 1
            x0 = -f_x / 2
            y0 = p_y / 2 + e_u
            x1 = x0 + f_x
            y1 = y0

            x2 = f_x / 2
            y2 = -f_y / 2
            x3 = x2
            y3 = f_y / 2

            l1x = p_x
            l1y = -p_y
            l2x = -p_x
            l2y = p_y


            Call Parallel_Line(-e_r, l1x, l1y, l2x, l2y, l0x, l0y, l3x, l3y)
            Call Intersection_Point(x0, y0, x1, y1, l0x, l0y, l3x, l3y, wx, wy)
            f_p(1).X = wx
            f_p(1).Y = wy
            Call Intersection_Point(x2, y2, x3, y3, l0x, l0y, l3x, l3y, wx, wy)
            f_p(2).X = wx
            f_p(2).Y = wy
            f_p(0).X = -f_x / 2
            f_p(0).Y = f_y / 2
            f_p(3).X = f_x / 2
            f_p(3).Y = -f_y / 2
            f_p(4).X = -f_x / 2
            f_p(4).Y = -f_y / 2
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)
            ' Piles sit at the upper left and lower right, each an edge distance in from the
            ' corner. A third pile is added at the lower left only when k_n equals 3.
            k_p(0).X = f_p(0).X + e_l
            k_p(0).Y = f_p(0).Y - e_u

            k_p(1).X = f_p(0).X + f_x - e_r
            k_p(1).Y = f_p(3).Y + e_d
            If k_n = 3 Then
                k_p(2) = New Point(k_p(0).X, k_p(1).Y)
            End If

        ElseIf InStr(1, t_p, "三角", vbBinaryCompare) Then
            ' For "三角", the three piles form a triangle. Two sit on a base row p_x apart, and the
            ' apex is p_x/2 along and p_y up. The base row is at -p_y/3 and the apex at 2·p_y/3,
            ' so the origin is their vertical centroid.
            f_x = e_l + e_r + p_x * 1
            f_y = e_d + e_u + p_y * 1

            x0 = -f_x / 2
            y0 = p_y * 2 / 3 + e_u
            x1 = x0 + f_x
            y1 = y0

            x2 = -f_x / 2
            y2 = -p_y * 1 / 3 - e_d
            x3 = x2
            y3 = y2 + f_y

            x4 = f_x / 2
            y4 = -p_y * 1 / 3 - e_d
            x5 = x4
            y5 = y4 + f_y

            l1x = -p_x
            l1y = -p_y * 1 / 3 - p_y
            l2x = p_x / 2
            l2y = p_y * 2 / 3 + p_y

            ' Two slanted lines through points set from p_x and p_y, offset by e_l and by -e_r,
            ' cut the upper corners of the rectangle. With the bottom corners f_p(3) and f_p(4),
            ' they give a six-corner outline.
            Call Parallel_Line(e_l, l1x, l1y, l2x, l2y, l3x, l3y, l4x, l4y)

            l1x = p_x
            l1y = -p_y * 1 / 3 - p_y
            l2x = -p_x / 2
            l2y = p_y * 2 / 3 + p_y
            Call Parallel_Line(-e_r, l1x, l1y, l2x, l2y, l5x, l5y, l6x, l6y)

            Call Intersection_Point(x0, y0, x1, y1, l3x, l3y, l4x, l4y, wx, wy)
            f_p(0).X = wx
            f_p(0).Y = wy

            Call Intersection_Point(x0, y0, x1, y1, l5x, l5y, l6x, l6y, wx, wy)
            f_p(1).X = wx
            f_p(1).Y = wy
            Call Intersection_Point(x2, y2, x3, y3, l3x, l3y, l4x, l4y, wx, wy)
            f_p(5).X = wx
            f_p(5).Y = wy
            Call Intersection_Point(x4, y4, x5, y5, l5x, l5y, l6x, l6y, wx, wy)
            f_p(2).X = wx
            f_p(2).Y = wy
            f_p(3).X = f_x / 2
            f_p(3).Y = -p_y / 3 - e_d
            f_p(4).X = -f_x / 2
            f_p(4).Y = -p_y / 3 - e_d
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)

            ' Pile 0 is e_l in from the bottom-left corner and e_d above it. Pile 1 is the apex,
            ' and pile 2 is one pitch to the right of pile 0.
            k_p(0).X = f_p(4).X + e_l
            k_p(0).Y = f_p(4).Y + e_d

            k_p(1).X = k_p(0).X + p_x / 2
            k_p(1).Y = k_p(0).Y + p_y

            k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)

        ElseIf InStr(1, t_p, "六角", vbBinaryCompare) Then
            ' For "六角", there are seven piles: a middle row of three piles p_x apart, two piles
            ' below and two above, offset by p_x/2 at a distance of p_y. The rectangle is two
            ' pitches plus the edges each way, and its four corners are cut by slanted lines
            ' through (-p_x, 0) and (-p_x/2, ±p_y) and their mirror images, offset by the edge
            ' distances.
            f_x = e_l + e_r + p_x * 2
            f_y = e_d + e_u + p_y * 2

            x0 = -f_x / 2
            y0 = f_y / 2
            x1 = x0 + f_x
            y1 = y0

            x2 = x0
            y2 = -f_y / 2
            x3 = x1
            y3 = y2

            x4 = x0
            y4 = y2
            x5 = x4
            y5 = y4 + f_y

            x6 = f_x / 2
            y6 = y2
            x7 = x6
            y7 = y6 + f_y
            l1x = -p_x
            l1y = 0
            l2x = -p_x / 2
            l2y = p_y
            Call Parallel_Line(e_l, l1x, l1y, l2x, l2y, l3x, l3y, l4x, l4y)
            l1x = p_x
            l1y = 0
            l2x = p_x / 2
            l2y = p_y
            Call Parallel_Line(-e_r, l1x, l1y, l2x, l2y, l5x, l5y, l6x, l6y)
            l1x = -p_x
            l1y = 0
            l2x = -p_x / 2
            l2y = -p_y
            Call Parallel_Line(-e_l, l1x, l1y, l2x, l2y, l7x, l7y, l0x, l0y)

            l1x = p_x
            l1y = 0
            l2x = p_x / 2
            l2y = -p_y
            Call Parallel_Line(e_r, l1x, l1y, l2x, l2y, l8x, l8y, l9x, l9y)
            ' The eight corners are taken in order around the shape: the top edge, the right side,
            ' the bottom edge and then the left side. Each corner is the crossing of a side with
            ' one slanted line.
            Call Intersection_Point(x0, y0, x1, y1, l3x, l3y, l4x, l4y, wx, wy)
            f_p(0).X = wx
            f_p(0).Y = wy
            Call Intersection_Point(x0, y0, x1, y1, l5x, l5y, l6x, l6y, wx, wy)
            f_p(1).X = wx
            f_p(1).Y = wy
            Call Intersection_Point(x6, y6, x7, y7, l5x, l5y, l6x, l6y, wx, wy)
            f_p(2).X = wx
            f_p(2).Y = wy

            Call Intersection_Point(x6, y6, x7, y7, l8x, l8y, l9x, l9y, wx, wy)
            f_p(3).X = wx
            f_p(3).Y = wy
            Call Intersection_Point(x2, y2, x3, y3, l8x, l8y, l9x, l9y, wx, wy)
            f_p(4).X = wx
            f_p(4).Y = wy
            Call Intersection_Point(x2, y2, x3, y3, l7x, l7y, l0x, l0y, wx, wy)
            f_p(5).X = wx
            f_p(5).Y = wy
            Call Intersection_Point(x4, y4, x5, y5, l7x, l7y, l0x, l0y, wx, wy)
            f_p(6).X = wx
            f_p(6).Y = wy
            Call Intersection_Point(x4, y4, x5, y5, l3x, l3y, l4x, l4y, wx, wy)
            f_p(7).X = wx
            f_p(7).Y = wy

            ' Pile 0 is e_l in from the left side on the middle row. With equal top and bottom
            ' edges that row is at Y = 0. Piles 1 and 3 are below it, piles 2 and 4 are on it, and
            ' piles 5 and 6 are above it.
            k_p(0).X = f_p(7).X + e_l
            k_p(0).Y = f_p(0).Y - e_u - p_y

            k_p(1) = New Point(k_p(0).X + p_x / 2, k_p(0).Y - p_y)
            k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)
            k_p(3) = New Point(k_p(1).X + p_x, k_p(1).Y)
            k_p(4) = New Point(k_p(2).X + p_x, k_p(0).Y)
            k_p(5) = New Point(k_p(1).X, k_p(0).Y + p_y)
            k_p(6) = New Point(k_p(5).X + p_x, k_p(5).Y)

        ElseIf InStr(1, t_p, "並列", vbBinaryCompare) Then
            ' "並列" grids use a rectangle that extends one edge distance beyond the outer piles.
            ' Counts 4, 6, 8 and 9 are 2×2, 3×2, 4×2 and 3×3, listed row by row from the lower
            ' left. Counts 5 and 7 add a row offset by half a pitch. Any other count leaves
            ' f_p(0)–f_p(3), k_p, f_x and f_y unchanged. Example: 4 piles with p_x 1000, p_y 800
            ' and every edge 500 give 2000 by 1800 with piles at (±500, ±400).
            If k_n = 4 Then
                f_x = e_l + e_r + p_x * 1
                f_y = e_d + e_u + p_y * 1
                f_p(0).X = -(e_l + p_x / 2)
                f_p(0).Y = e_u + p_y / 2
                f_p(1).X = e_r + p_x / 2
                f_p(1).Y = e_u + p_y / 2
                f_p(2).X = e_r + p_x / 2
                f_p(2).Y = -(e_d + p_y / 2)
                f_p(3).X = -(e_l + p_x / 2)
                f_p(3).Y = -(e_d + p_y / 2)

                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - e_u - p_y
                k_p(1) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(2) = New Point(k_p(0).X, k_p(0).Y + p_y)
                k_p(3) = New Point(k_p(1).X, k_p(2).Y)

            ElseIf k_n = 5 Then
                f_x = e_l + e_r + p_x * 1
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x / 2)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x / 2
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x / 2
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x / 2)
                f_p(3).Y = -(e_d + p_y)

                ' For 5 piles, pile 0 is e_d above the bottom edge. Piles 0 and 2 form the lower
                ' row, pile 1 sits half a pitch in and p_y up, and piles 3 and 4 form the upper
                ' row.
                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - f_y + e_d

                k_p(1).X = k_p(0).X + p_x / 2
                k_p(1).Y = k_p(0).Y + p_y
                k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(3) = New Point(k_p(0).X, k_p(1).Y + p_y)
                k_p(4) = New Point(k_p(2).X, k_p(3).Y)

            ElseIf k_n = 6 Then
                f_x = e_l + e_r + p_x * 2
                f_y = e_d + e_u + p_y * 1
                f_p(0).X = -(e_l + p_x)
                f_p(0).Y = e_u + p_y / 2
                f_p(1).X = e_r + p_x
                f_p(1).Y = e_u + p_y / 2
                f_p(2).X = e_r + p_x
                f_p(2).Y = -(e_d + p_y / 2)
                f_p(3).X = -(e_l + p_x)
                f_p(3).Y = -(e_d + p_y / 2)

                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(3).Y + e_d

                k_p(1) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(2) = New Point(k_p(1).X + p_x, k_p(0).Y)

                k_p(3) = New Point(k_p(0).X, k_p(0).Y + p_y)
                k_p(4) = New Point(k_p(1).X, k_p(3).Y)
                k_p(5) = New Point(k_p(2).X, k_p(3).Y)

            ElseIf k_n = 7 Then
                f_x = e_l + e_r + p_x * 2
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x)
                f_p(3).Y = -(e_d + p_y)

                ' For 7 piles, piles 0, 2 and 4 form the middle row. Piles 1 and 3 sit half a
                ' pitch over and p_y below, and piles 5 and 6 sit half a pitch over and p_y above.
                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - e_u - p_y
                k_p(1).X = k_p(0).X + p_x / 2
                k_p(1).Y = k_p(0).Y - p_y
                k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(3).X = k_p(1).X + p_x
                k_p(3).Y = k_p(0).Y - p_y
                k_p(4) = New Point(k_p(2).X + p_x, k_p(2).Y)
                k_p(5).X = k_p(0).X + p_x / 2
                k_p(5).Y = k_p(0).Y + p_y
                k_p(6) = New Point(k_p(5).X + p_x, k_p(5).Y)

            ElseIf k_n = 8 Then
                f_x = e_l + e_r + p_x * 3
                f_y = e_d + e_u + p_y * 1
                f_p(0).X = -(e_l + p_x * 1.5)
                f_p(0).Y = e_u + p_y / 2
                f_p(1).X = e_r + p_x * 1.5
                f_p(1).Y = e_u + p_y / 2
                f_p(2).X = e_r + p_x * 1.5
                f_p(2).Y = -(e_d + p_y / 2)
                f_p(3).X = -(e_l + p_x * 1.5)
                f_p(3).Y = -(e_d + p_y / 2)

                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - f_y + e_d
                k_p(1) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(2) = New Point(k_p(1).X + p_x, k_p(0).Y)
                k_p(3) = New Point(k_p(2).X + p_x, k_p(0).Y)

                k_p(4).X = k_p(0).X
                k_p(4).Y = k_p(0).Y + p_y
                k_p(5).X = k_p(1).X
                k_p(5).Y = k_p(4).Y
                k_p(6).X = k_p(2).X
                k_p(6).Y = k_p(4).Y
                k_p(7).X = k_p(3).X
                k_p(7).Y = k_p(4).Y

            ElseIf k_n = 9 Then
                f_x = e_l + e_r + p_x * 2
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x)
                f_p(3).Y = -(e_d + p_y)

                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - p_y * 2 - e_u
                k_p(1) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(2) = New Point(k_p(1).X + p_x, k_p(0).Y)

                k_p(3).X = k_p(0).X
                k_p(3).Y = k_p(0).Y + p_y
                k_p(4).X = k_p(1).X
                k_p(4).Y = k_p(3).Y
                k_p(5).X = k_p(2).X
                k_p(5).Y = k_p(3).Y
                k_p(6).X = k_p(0).X
                k_p(6).Y = k_p(3).Y + p_y
                k_p(7).X = k_p(1).X
                k_p(7).Y = k_p(6).Y
                k_p(8).X = k_p(2).X
                k_p(8).Y = k_p(6).Y
            End If
            ' The rectangle uses four corners, so slots 4 to 7 repeat f_p(0).
            f_p(4) = f_p(0)
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)

        ElseIf InStr(1, t_p, "ﾁﾄﾞﾘ", vbBinaryCompare) Then
            ' The "ﾁﾄﾞﾘ" layouts have 5, 7 or 8 piles in three rows, and alternate rows are
            ' shifted by half a pitch. The rectangle extends one edge distance beyond the outer
            ' piles. Any other count leaves f_p(0)–f_p(3), k_p, f_x and f_y unchanged.
            If k_n = 5 Then
                f_x = e_l + e_r + p_x * 1
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x / 2)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x / 2
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x / 2
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x / 2)
                f_p(3).Y = -(e_d + p_y)

                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - f_y + e_d

                k_p(1).X = k_p(0).X + p_x / 2
                k_p(1).Y = k_p(0).Y + p_y
                k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)
                k_p(3) = New Point(k_p(0).X, k_p(1).Y + p_y)
                k_p(4) = New Point(k_p(2).X, k_p(3).Y)

            ElseIf k_n = 7 Then
                f_x = e_l + e_r + p_x * 2
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x)
                f_p(3).Y = -(e_d + p_y)

                ' For 7 piles, piles 0, 2 and 4 form the middle row. Piles 1 and 3 are above it
                ' and piles 5 and 6 below it, each pair offset by half a pitch.
                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - e_u - p_y
                k_p(1).X = k_p(0).X + p_x / 2
                k_p(1).Y = k_p(0).Y + p_y
                k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)

                k_p(3) = New Point(k_p(1).X + p_x, k_p(1).Y)
                k_p(4) = New Point(k_p(2).X + p_x, k_p(2).Y)

                k_p(5).X = k_p(0).X + p_x / 2
                k_p(5).Y = k_p(0).Y - p_y
                k_p(6) = New Point(k_p(5).X + p_x, k_p(5).Y)

            ElseIf k_n = 8 Then
                f_x = e_l + e_r + p_x * 2
                f_y = e_d + e_u + p_y * 2
                f_p(0).X = -(e_l + p_x)
                f_p(0).Y = e_u + p_y
                f_p(1).X = e_r + p_x
                f_p(1).Y = e_u + p_y
                f_p(2).X = e_r + p_x
                f_p(2).Y = -(e_d + p_y)
                f_p(3).X = -(e_l + p_x)
                f_p(3).Y = -(e_d + p_y)

                ' For 8 piles, piles 0, 2 and 4 form the bottom row and piles 1 and 3 the offset
                ' middle row. Piles 5, 6 and 7 form the top row, directly above the bottom row.
                k_p(0).X = f_p(0).X + e_l
                k_p(0).Y = f_p(0).Y - f_y + e_d
                k_p(1).X = k_p(0).X + p_x / 2
                k_p(1).Y = k_p(0).Y + p_y
                k_p(2) = New Point(k_p(0).X + p_x, k_p(0).Y)


                k_p(3) = New Point(k_p(1).X + p_x, k_p(1).Y)
                k_p(4) = New Point(k_p(2).X + p_x, k_p(2).Y)

                k_p(5).X = k_p(0).X
                k_p(5).Y = k_p(1).Y + p_y
                k_p(6).X = k_p(5).X + p_x
                k_p(6).Y = k_p(5).Y
                k_p(7).X = k_p(6).X + p_x
                k_p(7).Y = k_p(5).Y

            End If
            f_p(4) = f_p(0)
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)

        Else
            ' Any other type with piles is a single line of k_n piles: along X when p_x is
            ' positive, otherwise along Y when p_y is positive. With neither pitch positive, only
            ' slots 4 to 7 are copied from f_p(0). Example: 3 piles with p_x 1000 and e_l, e_r 500
            ' give f_x 3000 and piles at -1000, 0 and 1000.
            If (p_x > 0) Then
                f_x = e_l + e_r + (k_n - 1) * p_x
                f_y = e_d + e_u

                f_p(0).X = -(e_l + (k_n - 1) * p_x / 2)
                f_p(0).Y = e_u
                f_p(1).X = e_r + (k_n - 1) * p_x / 2
                f_p(1).Y = e_u
                f_p(2).X = e_r + (k_n - 1) * p_x / 2
                f_p(2).Y = -e_d
                f_p(3).X = -(e_l + (k_n - 1) * p_x / 2)
                f_p(3).Y = -e_d

                ta = (k_n - 1) * p_x
                ' da starts e_l inside the left edge and moves right one pitch per pile. Every
                ' pile shares the Y of the top edge minus e_u, which is 0.
                da = f_p(0).X + e_l
                l1y = f_p(0).Y - e_u


                ' k_p holds nine points, so at most nine piles are placed, in either direction.
                For i = 0 To Math.Min(k_n - 1, UBound(k_p))
                    k_p(i).X = da
                    k_p(i).Y = l1y
                    da = da + p_x
                Next

            ElseIf (p_y > 0) Then


                f_x = e_l + e_r
                f_y = e_d + e_u + (k_n - 1) * p_y
                f_p(0).X = -e_l
                f_p(0).Y = e_u + (k_n - 1) * p_y / 2
                f_p(1).X = e_r
                f_p(1).Y = e_u + (k_n - 1) * p_y / 2
                f_p(2).X = e_r
                f_p(2).Y = -(e_d + (k_n - 1) * p_y / 2)
                f_p(3).X = -e_l
                f_p(3).Y = -(e_d + (k_n - 1) * p_y / 2)


                ' The piles start e_d above the bottom edge and move up one pitch each. Their X is
                ' e_l inside the left edge, which is 0.
                ta = (k_n - 1) * p_y
                da = f_p(0).X + e_l
                l1y = f_p(0).Y - f_y + e_d

                For i = 0 To Math.Min(k_n - 1, UBound(k_p))
                    k_p(i).X = da
                    k_p(i).Y = l1y
                    l1y = l1y + p_y
                Next
            End If

            ' The outline has four corners, so slots 4 to 7 are filled with f_p(0).
            f_p(4) = f_p(0)
            f_p(5) = f_p(0)
            f_p(6) = f_p(0)
            f_p(7) = f_p(0)

        End If

    End Sub

End Module
