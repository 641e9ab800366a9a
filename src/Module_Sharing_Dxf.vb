''' <summary>
''' Turns a line-per-element drawing list into a DXF text file. Out_Put_Dxf opens the output as file
''' number 110 and writes one of two headers, chosen by Dxf_typ. It then reads Drawing_Element_path
''' line by line and maps each element's kind, line type, colour and shape to a layer, line-type
''' name, colour number and entity name. Each element gets the shared entity groups from
''' Out_DXF_ENTI, then its coordinates from one shape writer, and the footer ends the file.
''' Draw_Dxf_name and Dxf_typ must be set first, and every private writer prints to 110, so none may
''' run outside the header-to-footer span.
''' </summary>
Module Module_Sharing_Dxf
    Public Dxf_Dir As String
    ''' <summary>
    ''' The code compares this value only against "JWC" and "JWW". "JWC" picks the JW header, and
    ''' "JWW" picks colour 7 for black and underscore-wrapped layer names; any other value, such as
    ''' "ADM", gets the JWW2 header with black as 1 and plain layer names like "0-2".
    ''' </summary>
    Public Dxf_typ As String                      'DXFﾌｧｲﾙの種類(JWw･JWc･ADM)
    Public Dxf_moj_kankaku As Double
    ''' <summary>
    ''' Full path handed to FileOpen as the DXF target; it is read only once, when Out_Put_Dxf
    ''' starts.
    ''' </summary>
    Public Draw_Dxf_name As String
    ''' <summary>
    ''' Drawing_Element_pathからDXFデータの出力
    ''' </summary>
    Public Sub Out_Put_Dxf()
        ' OpenMode.Output creates the file or empties an existing one. Every writer in this module
        ' prints to number 110, so it has to stay open from the header until the footer.
        FileOpen(110, Draw_Dxf_name, OpenMode.Output)
        ' The Try has no Catch, so an error while reading or writing goes back to the caller after
        ' Finally closes both file numbers; the DXF then keeps whatever was printed before the
        ' error, without the closing ENDSEC and EOF lines.
        Try
        ' Only the exact value "JWC" takes the JW header; every other value, "JWW" included, takes
        ' the JWW2 header. The header has to be written before the loop because it ends by opening
        ' the ENTITIES section that the loop writes into.
        If Dxf_typ = "JWC" Then
            '((ADM・JWC))
            Call Out_DXF_Header_JW(Draw_yousi_x, Draw_yousi_y)
        Else
            ' This header is the only one that carries $ACADVER, $INSBASE, the $LIMMIN/$LIMMAX
            ' limits, $LTSCALE and a BLOCKS section, so "JWW" and "ADM" output both get them.
            Call Out_DXF_Header_JWW2(Draw_yousi_x, Draw_yousi_y)
        End If
        ' Each line of Drawing_Element_path describes one element. Fields 0 to 3 hold the element
        ' kind, shape, colour and line type (or the text string); fields 4 to 9 hold its numbers.
        ' The file is read as number 51 while 110 stays open for writing.
        FileOpen(51, Drawing_Element_path, OpenMode.Input)
        Dim zuk, syu, col, typ As String
        Dim grp, lay As String
        Dim col_c, col1, syu1 As String
        ' The bound 10 gives slots 0 to 10; the same variable sizes the array, is passed to
        ' Line_Analysis_IO and is reused by the ReDim in the loop, so the three stay in step when
        ' this one value changes.
        Dim line_data_max2 As Int16 = 10
        ' The slots are Object, so whatever Line_Analysis_IO stores is converted later: slots 0 to
        ' 3 are assigned to strings and slots 4 to 9 go through Val.
        Dim line_data2(line_data_max2) As Object
        ' Six numbers per element, filled from fields 4 to 9 on every line; what each one means
        ' depends on the shape, as the writer calls below show.
        Dim deta() As Double
        Dim ln As String
        ' Seek to byte 1 makes the loop start reading at the top of the file.
        Seek(51, 1)
        ' The loop runs until end of file; an empty element file still gets the header followed
        ' directly by the footer, which is a DXF with an empty ENTITIES section.
        Do Until EOF(51)
            ln = LineInput(51)
            ' ReDim clears all eleven slots, 0 to 10, for every line. A line with fewer fields
            ' therefore leaves the later slots empty instead of keeping values from the previous
            ' line.
            ReDim line_data2(line_data_max2)
            ' Line_Analysis_IO receives the raw line, the freshly cleared array and the highest
            ' index 10; the lines after it read slots 0 to 9 of that array.
            Call Line_Analysis_IO(ln, line_data2, line_data_max2)
            ' zuk is used only to pick grp below; the entity name comes from syu, and typ is read
            ' both as a line-type name and, for text, as the string to print.
            zuk = line_data2(0)
            syu = line_data2(1)
            col = line_data2(2)
            typ = line_data2(3)
            ' ReDim gives a fresh array with indices 0 to 5 for each line before the Val results
            ' fill it.
            ReDim deta(5)
            ' Val reads a leading number with a period as the decimal point, whatever the culture.
            ' It gives 0 for text that does not start with a number.
            deta(0) = Val(line_data2(4))
            ' deta(1) to deta(5) follow the same rule as deta(0): a field "12.5mm" gives 12.5,
            ' because Val stops at the first character that cannot continue a number.
            deta(1) = Val(line_data2(5))
            deta(2) = Val(line_data2(6))
            deta(3) = Val(line_data2(7))
            deta(4) = Val(line_data2(8))
            deta(5) = Val(line_data2(9))
            ' grp and lay are reset on every line, so an element kind missing from the Select
            ' below goes to group "0" instead of keeping the previous line's group. lay is never
            ' changed after this, so it always reaches Out_DXF_ENTI as "0".
            grp = "0"
            lay = "0"
            '**************
            '**************
            Select Case zuk
                ' Each element kind gets a group code: "0" to "10" for the drawn kinds, "A" for
                ' text and "E" for the sheet frame, and a kind in no Case keeps "0". Example:
                ' "HOOP" gives grp "5", which the Out_DXF_ENTI call turns into the layer "0-5".
                Case "ﾘｽﾄ枠", "寸法"
                    grp = "0"
                Case "ｺﾝｸﾘｰﾄ"
                    grp = "1"
                Case "主筋", "柱主筋", "継手"
                    grp = "2"
                Case "梁主筋", "柱脚"
                    grp = "3"
                Case "STP"
                    grp = "4"
                Case "HOOP"
                    grp = "5"
                Case "腹筋"
                    grp = "6"
                Case "幅止筋"
                    grp = "7"
                Case "鉄骨", "杭"
                    grp = "8"
                Case "地業"
                    grp = "9"
                Case "柱型"
                    grp = "10"
                Case "文字"
                    grp = "A"
                Case "用紙枠"
                    grp = "E"
            End Select
            '*********
            col_c = "CONTINUOUS"
            ' Only these two names change the line type; anything else, including an empty field,
            ' stays CONTINUOUS. Each name used here has to exist in the LTYPE table of both
            ' headers, as DASHED3 and CENTER1 do.
            Select Case typ
                Case "破線"
                    col_c = "DASHED3"
                Case "一点鎖線"
                    col_c = "CENTER1"
            End Select
            '******
            col1 = "1"
            ' Colour names map to DXF colour numbers. Black becomes 7 only when Dxf_typ is "JWW";
            ' for any other type, and for any colour not listed, the value stays 1. "青" and "ブルー"
            ' both give 4.
            Select Case col
                Case "黒"
                    If Dxf_typ = "JWW" Then
                        col1 = "7"
                    Else
                        col1 = "1"
                    End If
                Case "黄"
                    col1 = "2"
                Case "緑"
                    col1 = "3"
                Case "青"
                    col1 = "4"
                Case "ピンク"
                    col1 = "5"
                Case "ブルー"
                    col1 = "4"
            End Select
            '************
            syu1 = "LINE"
            ' These names decide only the entity name written by Out_DXF_ENTI. "線分" has no Case
            ' and keeps the default LINE, as does any unlisted name; an unlisted name also matches
            ' nothing in the second Select, so that line gets a LINE header with no coordinate
            ' groups after it.
            Select Case syu
                Case "円"
                    syu1 = "CIRCLE"
                Case "円弧"
                    syu1 = "ARC"
                Case "点"
                    syu1 = "POINT"
                Case "文字"
                    syu1 = "TEXT"
            End Select
            '******************
            Call Out_DXF_ENTI(syu1, col_c, lay, grp, col1)
            ' Out_DXF_ENTI has to run first so that these writers append to the entity it just
            ' opened. This Select reads the same syu as the one above, so the entity name and its
            ' coordinate groups come from the same shape name.
            Select Case syu
                Case "線分"
                    ' deta(0) and deta(1) are the start point, and deta(2) and deta(3) the end
                    ' point. Example: (0, 0, 100, 0) is a 100-unit horizontal segment from the
                    ' origin, and it is written because ex is not 0.
                    Call Out_DXF_Line(deta(0), deta(1), deta(2), deta(3))
                Case "円"
                    ' deta(0) and deta(1) are the centre and deta(2) the radius; deta(3) to
                    ' deta(5) are not passed for circles.
                    Call Out_DXF_Crcl(deta(0), deta(1), deta(2))
                Case "円弧"
                    ' deta(0) and deta(1) are the centre, deta(2) the radius, and deta(3) and
                    ' deta(4) the start and end angles. Example: (0, 0, 50, 0, 90) is the quarter
                    ' arc of radius 50 in the first quadrant, and swapping the two angles gives
                    ' the other three quarters.
                    Call Out_DXF_Arc(deta(0), deta(1), deta(2), deta(3), deta(4))
                Case "文字"
                    ' For text, the string itself comes from the fourth field, typ, not from a
                    ' numeric field. deta(0) and deta(1) are the insertion point, deta(2) the
                    ' rotation, deta(3) the height, and deta(4) and deta(5) fill w and k.
                    Call Out_DXF_Text(deta(0), deta(1), deta(2), deta(3), deta(4), deta(5), typ)
                Case "点"
                    ' Only deta(0) and deta(1) are used. A point at (0, 0) is still written,
                    ' unlike a line whose four coordinates are all 0.
                    Call Out_DXF_Point(deta(0), deta(1))
            End Select
        Loop
        ' Every type gets the closing ENDSEC and EOF, and all use the JWC footer. That
        ' footer also closes file 110, before the FileClose(110) below runs.
        If Dxf_typ = "JWC" Then
            Call Out_DXF_EOF_JWC()
        Else
            Call Out_DXF_EOF_JWC()
        End If
        Finally
        ' Finally runs whether the loop ends normally or an error is raised. Closing 51 here
        ' releases the element file in every outcome.
        FileClose(51)
        FileClose(110)
        End Try
    End Sub
    ''' <summary>
    ''' DXFデータの出力JWC系
    ''' </summary>
    Private Sub Out_DXF_ENTI(ByRef zuk As String, ByRef syu As String, ByRef grp As String, ByRef lay As String, ByRef col As String)
        ' Writes the header shared by every entity: group 0 is the entity name, 8 the layer, 6 the
        ' line type name and 62 the colour number. Each shape writer below appends its own groups
        ' and relies on this having just been written for the same entity.
        PrintLine(110, "  0")
        ' zuk receives the DXF entity name, such as "LINE" or "TEXT", because of the argument
        ' order at the call in Out_Put_Dxf. This group 0 line starts the entity, and everything
        ' printed before the next group 0 belongs to it.
        PrintLine(110, zuk)
        'Group
        PrintLine(110, "  8")
        ' Under JWW the layer name is wrapped in underscores, so grp "0" and lay "3" give "_0-3_",
        ' the same form as the "_0-0_" entry in the JWW2 LAYER table. Other types give the plain
        ' "0-3" used by the JW LAYER table.
        If Dxf_typ = "JWW" Then
            PrintLine(110, "_" & Trim(grp) & "-" & Trim(lay) & "_") 'ｶﾚﾝ
        Else
            PrintLine(110, Trim(grp) & "-" & Trim(lay))
        End If
        '･TYPE･
        PrintLine(110, "  6")
        ' Group 6 on the entity overrides the CONTINUOUS set on every layer, so an element whose
        ' type is 破線 still draws with DASHED3 on a layer such as "0-2".
        PrintLine(110, syu)
        '･COLOR･
        PrintLine(110, " 62")
        ' Str puts a leading space before a non-negative number and Trim removes it; four spaces
        ' are then prefixed, so "7" is written as "    7". col always holds one of the digit
        ' strings set in Out_Put_Dxf.
        PrintLine(110, "    " & Trim(Str(col)))
    End Sub
    ''' <summary>
    ''' 点
    ''' </summary>
    Private Sub Out_DXF_Point(ByRef x As Double, ByRef y As Double)
        ' A point gets only x and y; no z group is written.
        PrintLine(110, " 10")
        ' Trim turns the Double into text before it is printed, as Out_DXF_Line also does;
        ' Out_DXF_Crcl and Out_DXF_Arc hand their Doubles straight to PrintLine instead.
        PrintLine(110, Trim(x))
        PrintLine(110, " 20")
        PrintLine(110, Trim(y))
    End Sub
    ''' <summary>
    ''' 線分
    ''' </summary>
    Private Sub Out_DXF_Line(ByRef sx As Double, ByRef sy As Double, ByRef ex As Double, ByRef ey As Double)
        ' A segment whose start and end points are both exactly (0, 0) writes no coordinates after its header.
        If sx = 0 And sy = 0 And ex = 0 And ey = 0 Then Exit Sub
        ' Groups 10 and 20 are the start point. No 30 or 31 group is written, so the segment lies
        ' in the z = 0 plane.
        PrintLine(110, " 10")
        PrintLine(110, Trim(sx))
        PrintLine(110, " 20")
        PrintLine(110, Trim(sy))
        ' Groups 11 and 21 are the end point. Example: from (10, 20) to (110, 20), the values 10,
        ' 20, 110 and 20 go out in that order under codes 10, 20, 11 and 21.
        PrintLine(110, " 11")
        PrintLine(110, Trim(ex))
        PrintLine(110, " 21")
        PrintLine(110, Trim(ey))
    End Sub
    ''' <summary>
    ''' 円
    ''' </summary>
    Private Sub Out_DXF_Crcl(ByRef sx As Double, ByRef sy As Double, ByRef kei As Double)
        ' A circle with a zero or negative radius writes no coordinates after its header.
        If kei <= 0 Then Exit Sub
        'At
        PrintLine(110, " 10")
        ' sx and sy are the centre under codes 10 and 20, and kei is the radius under 40. Radius
        ' 50 at (100, 100) gives a circle spanning 50 to 150 on both axes.
        PrintLine(110, sx)
        PrintLine(110, " 20")
        PrintLine(110, sy)
        PrintLine(110, " 40")
        PrintLine(110, kei)
    End Sub
    ''' <summary>
    ''' 円弧
    ''' </summary>
    Private Sub Out_DXF_Arc(ByRef sx As Double, ByRef sy As Double, ByRef kei As Double, ByRef sr As Double, ByRef er As Double)
        ' An arc with a zero or negative radius writes no coordinates. Groups 50 and 51 are the
        ' start and end angles in degrees, and DXF draws the arc counterclockwise from 50 to 51,
        ' so sr and er must already be in degrees.
        If kei <= 0 Then Exit Sub
        'At
        PrintLine(110, " 10")
        ' The centre and radius groups are the same as for a circle; the angle groups 50 and 51
        ' follow them.
        PrintLine(110, sx)
        PrintLine(110, " 20")
        PrintLine(110, sy)
        PrintLine(110, " 40")
        PrintLine(110, kei)
        PrintLine(110, " 50")
        PrintLine(110, sr)
        PrintLine(110, " 51")
        PrintLine(110, er)
    End Sub
    ''' <summary>
    ''' 文字
    ''' </summary>
    Private Sub Out_DXF_Text(ByRef sx As Double, ByRef sy As Double, ByRef rr As Double, ByRef h As Double, _
                             ByRef w As Double, ByRef k As Double, ByRef moj As String)
        ' Text that is blank or only spaces writes nothing after the header. RTrim removes
        ' trailing spaces only, so any leading spaces stay in the written string.
        If Len(Trim(moj)) <= 0 Then Exit Sub
        ' moj is ByRef, so this RTrim also trims typ in Out_Put_Dxf. typ is not read again for
        ' that line, and the next line overwrites it.
        moj = RTrim(moj)
        Dim ky As Object
        ky = 1.0#
        '***
        PrintLine(110, "10")
        ' sx and sy are the insertion point under codes 10 and 20. No 72 or 73 justification group
        ' is written, so the text keeps the default left, baseline alignment at that point.
        PrintLine(110, sx)
        PrintLine(110, " 20")
        PrintLine(110, sy)
        '***
        PrintLine(110, " 40")
        ' Group 40 is the text height. The width factor in group 41 is always 1. No group 7 is
        ' written, so the text falls back to the STANDARD style.
        PrintLine(110, h)
        '***
        PrintLine(110, " 41")
        PrintLine(110, 1)
        ' Group 50 is the text rotation in degrees, taken from rr.
        PrintLine(110, "50")
        PrintLine(110, rr)
        PrintLine(110, "  1")
        ' When Run_mode is "ﾃﾞﾓ版", every text entity gets the same fixed string in place of moj.
        If Run_mode = "ﾃﾞﾓ版" Then
            PrintLine(110, "ﾃﾞﾓﾊﾞﾝﾃﾞｽ!")
        Else
            PrintLine(110, moj)
        End If
    End Sub
    ''' <summary>
    ''' JWC･ADM系→DXFのフッター部分'Add 10/3/30
    ''' </summary>
    Private Sub Out_DXF_EOF_JWC()
        ' Ends the ENTITIES section and the file, then closes 110 itself. Nothing may be written
        ' to 110 after this call.
        PrintLine(110, "  0")
        PrintLine(110, "ENDSEC")
        PrintLine(110, "  0")
        PrintLine(110, "EOF")
        FileClose(110)
    End Sub
    ''' <summary>
    ''' JW系→DXFのヘッダー部分
    ''' </summary>
    Private Sub Out_DXF_Header_JW(ByRef dx As Integer, ByRef dy As Integer)
        ' Writes a HEADER that holds only the extents, from (0, 0) to the paper size. It then
        ' writes the LTYPE, STYLE and LAYER tables and ends by opening ENTITIES.
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        PrintLine(110, "  2") : PrintLine(110, "HEADER")
        ' $EXTMIN is fixed at the origin, so the extents always run from (0, 0) to the paper size
        ' passed in; for example, 420 by 297 when dx is 420 and dy is 297.
        PrintLine(110, "  9") : PrintLine(110, "$EXTMIN")
        PrintLine(110, " 10") : PrintLine(110, "0")
        PrintLine(110, " 20") : PrintLine(110, "0")
        PrintLine(110, "  9") : PrintLine(110, "$EXTMAX")
        ' Appending "" turns the integer into text without a leading space, so 420 is written as
        ' "420".
        PrintLine(110, " 10") : PrintLine(110, dx & "")
        PrintLine(110, " 20") : PrintLine(110, dy & "")
        PrintLine(110, "  0") : PrintLine(110, "ENDSEC")
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        PrintLine(110, "  2") : PrintLine(110, "TABLES")
        ' Each table starts with TABLE, its type in group 2 and an entry count in group 70, and it
        ' ends with ENDTAB. Tables follow one another and are never nested.
        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "LTYPE")
        ' Nine LTYPE entries follow; this count has to change if an entry is added or removed.
        PrintLine(110, " 70") : PrintLine(110, "     9")
        'LTYPE1
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' CONTINUOUS has no dash items and length 0.0, so it draws solid. Every element gets this
        ' line type unless its type is 破線 or 一点鎖線.
        PrintLine(110, "  2") : PrintLine(110, "CONTINUOUS")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "実線")
        ' In each LTYPE entry, 72 = 65 is the alignment code, the character "A", and 73 is the
        ' number of 49 items that follow. A positive 49 value is a dash and a negative one a gap.
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     0")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        'LTYPE2
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' DASHED1: 1.25 + 1.25 = 2.5, a dash and a gap of equal length.
        PrintLine(110, "  2") : PrintLine(110, "DASHED1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--  --  --  --  --  --  --  --  ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        'LTYPE3
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' DASHED2: 2.5 + 2.5 = 5.0, twice the dash and gap of DASHED1.
        PrintLine(110, "  2") : PrintLine(110, "DASHED2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----    ----    ----    ----    ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        'LTYPE4
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' DASHED3 is the entry that Out_Put_Dxf selects for 破線: a long dash of 3.75 and a short
        ' gap of 1.25.
        PrintLine(110, "  2") : PrintLine(110, "DASHED3")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "------  ------  ------  ------  ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        ' Group 40 is the sum of the absolute 49 values: 3.75 + 1.25 = 5.0, with 73 = 2 items.
        PrintLine(110, " 40") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "3.75")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        'LTYPE5
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' CENTER1 is the entry that Out_Put_Dxf selects for 一点鎖線: a long dash, a gap, a short dash
        ' and a gap.
        PrintLine(110, "  2") : PrintLine(110, "CENTER1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----- - ----- - ----- - ----- - ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        ' 6.25 + 1.25 + 1.25 + 1.25 = 10.0, with 73 = 4 items.
        PrintLine(110, " 40") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "6.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        'LTYPE6
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' CENTER2: 12.5 + 2.5 + 2.5 + 2.5 = 20.0, the same shape as CENTER1 with every item
        ' doubled.
        PrintLine(110, "  2") : PrintLine(110, "CENTER2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----------  --  ----------  --  ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "20.0")
        PrintLine(110, " 49") : PrintLine(110, "12.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        'LTYPE7
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "PHANTOM1")
        PrintLine(110, " 70   ") : PrintLine(110, "    64   ")
        PrintLine(110, "  3   ") : PrintLine(110, "--- - - --- - - --- - - --- - - ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     6")
        PrintLine(110, " 40") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "3.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        'LTYPE8
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' PHANTOM2: 10.0 + 2.5 + 1.25 + 2.5 + 1.25 + 2.5 = 20.0, one long dash and two short ones
        ' per cycle.
        PrintLine(110, "  2") : PrintLine(110, "PHANTOM2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--------  -  -  --------  -  -  ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     6")
        PrintLine(110, " 40") : PrintLine(110, "20.0")
        PrintLine(110, " 49") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        'LTYPE9
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' DOT: 0.625 + 1.875 = 2.5, a short dash followed by a gap three times as long.
        PrintLine(110, "  2") : PrintLine(110, "DOT")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "-   -   -   -   -   -   -   -   ")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "0.625")
        PrintLine(110, " 49") : PrintLine(110, "-1.875")
        ' ENDTAB closes LTYPE before the STYLE table starts.
        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        '***********
        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "STYLE")
        ' One STYLE entry follows. Group 40 = 0.0 leaves the text height free, and 41 = 1.0 is the
        ' width factor.
        PrintLine(110, " 70") : PrintLine(110, "    1")
        'STYLE1
        PrintLine(110, "  0") : PrintLine(110, "STYLE")
        PrintLine(110, "  2") : PrintLine(110, "STANDARD")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        PrintLine(110, " 41") : PrintLine(110, "1.0")
        PrintLine(110, " 42") : PrintLine(110, "0.0")
        PrintLine(110, " 50") : PrintLine(110, "0.0")
        PrintLine(110, " 71") : PrintLine(110, "     0")
        ' Group 3 names the primary font file TXT and group 4 the big font file; STANDARD text is
        ' drawn with these two.
        PrintLine(110, "  3") : PrintLine(110, "TXT")
        PrintLine(110, "  4") : PrintLine(110, "BIGFONT")

        ' ENDTAB closes STYLE before the LAYER table starts.
        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        '******
        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "LAYER")
        ' Eleven LAYER entries follow, matching this count.
        PrintLine(110, " 70") : PrintLine(110, "   11")
        'LAYER1
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        ' The names "0-0" to "0-9" are the ones Out_DXF_ENTI builds for groups 0 to 9 outside JWW.
        ' Every layer is colour 7 and CONTINUOUS; entities override both with their own 62 and 6
        ' groups.
        PrintLine(110, "  2") : PrintLine(110, "0-0")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER2
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-1")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER3
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-2")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER4
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-3")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER5
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-4")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER6
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-5")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER7
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-6")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER8
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-7")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER9
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-8")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER10
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "0-9")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        'LAYER11
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "ADD_LINE")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")
        '**************
        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        ' ENDSEC closes TABLES. This header has no BLOCKS section and goes straight on to
        ' ENTITIES.
        PrintLine(110, "  0") : PrintLine(110, "ENDSEC")
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        ' ENTITIES is left open. The loop in Out_Put_Dxf writes its entities directly after this
        ' line, and Out_DXF_EOF_JWC writes the matching ENDSEC.
        PrintLine(110, "  2") : PrintLine(110, "ENTITIES")
    End Sub
    ''' <summary>
    ''' JWW系→DXFのヘッダー部分（2007･8･31Add)
    ''' </summary>
    Private Sub Out_DXF_Header_JWW2(ByRef dx As Integer, ByRef dy As Integer)
        ' Writes a HEADER with $ACADVER AC1009, the insertion base, the extents and limits from
        ' (0, 0) to the paper size, and $LTSCALE 200. It then writes a larger LTYPE table, the
        ' STYLE and LAYER tables and an empty BLOCKS section, and opens ENTITIES.
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        PrintLine(110, "  2") : PrintLine(110, "HEADER")
        '****************************************************************************************
        PrintLine(110, "  9") : PrintLine(110, "$ACADVER")
        ' AC1009 is the DXF version code of the R12 format, so readers parse the file by R12
        ' rules.
        PrintLine(110, "  1") : PrintLine(110, "AC1009")
        ' $INSBASE puts the insertion base at the origin and, unlike $EXTMIN and $EXTMAX below,
        ' also writes a z value.
        PrintLine(110, "  9") : PrintLine(110, "$INSBASE")
        PrintLine(110, " 10") : PrintLine(110, "0")
        PrintLine(110, " 20") : PrintLine(110, "0")
        PrintLine(110, " 30") : PrintLine(110, "0")
        PrintLine(110, "  9") : PrintLine(110, "$EXTMIN")
        PrintLine(110, " 10") : PrintLine(110, "0")
        PrintLine(110, " 20") : PrintLine(110, "0")
        PrintLine(110, "  9") : PrintLine(110, "$EXTMAX")
        ' Str gives a leading space before a non-negative number and Trim removes it, so 420
        ' becomes " 420" and then "420".
        PrintLine(110, " 10") : PrintLine(110, Trim(Str(dx)) & "")
        PrintLine(110, " 20") : PrintLine(110, Trim(Str(dy)) & "")
        ' $LIMMIN and $LIMMAX repeat the extents, so the limits and the extents both cover (0, 0)
        ' to the paper size.
        PrintLine(110, "  9") : PrintLine(110, "$LIMMIN")
        PrintLine(110, " 10") : PrintLine(110, "0")
        PrintLine(110, " 20") : PrintLine(110, "0")
        PrintLine(110, "  9") : PrintLine(110, "$LIMMAX")
        PrintLine(110, " 10") : PrintLine(110, Trim(Str(dx)) & "")
        PrintLine(110, " 20") : PrintLine(110, Trim(Str(dy)) & "")
        PrintLine(110, "  9") : PrintLine(110, "$LTSCALE")
        ' LTSCALE multiplies every pattern length: DASHED3 with length 5.0 repeats every 5.0 × 200
        ' = 1000 drawing units.
        PrintLine(110, " 40") : PrintLine(110, "200")

        PrintLine(110, "  0") : PrintLine(110, "ENDSEC")
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        PrintLine(110, "  2") : PrintLine(110, "TABLES")
        ' The LTYPE table begins with the same nine entries as the JW header, in the same order
        ' and with the same dash values. It then adds DUMMY and the RAND, LONG and lower-case
        ' entries.
        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "LTYPE")
        PrintLine(110, " 70") : PrintLine(110, "     9")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "CONTINUOUS")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "実線")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     0")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' The group 3 descriptions here lack the trailing spaces of the JW header's. Group 3 is
        ' descriptive text only; the 49 values that draw the pattern match.
        PrintLine(110, "  2") : PrintLine(110, "DASHED1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--  --  --  --  --  --  --  --")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "DASHED2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----    ----    ----    ----")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' DASHED3 uses the same 3.75 and -1.25 as the JW header, so 破線 has the same pattern in
        ' both files; here $LTSCALE 200 also scales it.
        PrintLine(110, "  2") : PrintLine(110, "DASHED3")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "------  ------  ------  ------")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "3.75")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' CENTER1, the 一点鎖線 entry: 6.25 + 1.25 + 1.25 + 1.25 = 10.0.
        PrintLine(110, "  2") : PrintLine(110, "CENTER1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----- - ----- - ----- - ----- -")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "6.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "CENTER2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----------  --  ----------  --")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "20.0")
        PrintLine(110, " 49") : PrintLine(110, "12.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "PHANTOM1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--- - - --- - - --- - - --- - -")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     6")
        PrintLine(110, " 40") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "3.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.25")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "PHANTOM2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--------  -  -  --------  -  -")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     6")
        PrintLine(110, " 40") : PrintLine(110, "20.0")
        PrintLine(110, " 49") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "DOT")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "-   -   -   -   -   -   -   -")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        ' The colon-joined statements run left to right, so this writes group 40 with 2.5, then
        ' the first 49 item with 0.625.
        PrintLine(110, " 40") : PrintLine(110, "2.5") : PrintLine(110, " 49") : PrintLine(110, "0.625")
        PrintLine(110, " 49") : PrintLine(110, "-1.875")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' With 73 = 0 and length 0.0, this entry has no dash items and draws solid, as "undefined"
        ' does further down.
        PrintLine(110, "  2") : PrintLine(110, "DUMMY")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ダミー")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     0")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        '******
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' RAND1 to RAND5 grow by one unit per item: RAND1 is 1 + 2 + 3 + 4 = 10.0, and RAND5 is 5
        ' + 6 + 7 + 8 = 26.0.
        PrintLine(110, "  2") : PrintLine(110, "RAND1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ランダム線1")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "10.0")
        PrintLine(110, " 49") : PrintLine(110, "1.0")
        PrintLine(110, " 49") : PrintLine(110, "-2.0")
        PrintLine(110, " 49") : PrintLine(110, "3.0")
        PrintLine(110, " 49") : PrintLine(110, "-4.0")
        '*****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' RAND2: 2 + 3 + 4 + 5 = 14.0.
        PrintLine(110, "  2") : PrintLine(110, "RAND2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ランダム線2")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "14.0")
        PrintLine(110, " 49") : PrintLine(110, "2.0")
        PrintLine(110, " 49") : PrintLine(110, "-3.0")
        PrintLine(110, " 49") : PrintLine(110, "4.0")
        PrintLine(110, " 49") : PrintLine(110, "-5.0")
        '*****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' RAND3: 3 + 4 + 5 + 6 = 18.0.
        PrintLine(110, "  2") : PrintLine(110, "RAND3")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ランダム線3")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "18.0")
        PrintLine(110, " 49") : PrintLine(110, "3.0")
        PrintLine(110, " 49") : PrintLine(110, "-4.0")
        PrintLine(110, " 49") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "-6.0")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' RAND4: 4 + 5 + 6 + 7 = 22.0.
        PrintLine(110, "  2") : PrintLine(110, "RAND4")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ランダム線4")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "22.0")
        PrintLine(110, " 49") : PrintLine(110, "4.0")
        PrintLine(110, " 49") : PrintLine(110, "-5.0")
        PrintLine(110, " 49") : PrintLine(110, "6.0")
        PrintLine(110, " 49") : PrintLine(110, "-7.0")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "RAND5")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "ランダム線5")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "26.0")
        PrintLine(110, " 49") : PrintLine(110, "5.0")
        PrintLine(110, " 49") : PrintLine(110, "-6.0")
        PrintLine(110, " 49") : PrintLine(110, "7.0")
        PrintLine(110, " 49") : PrintLine(110, "-8.0")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "LONG1")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----------  --  ----------  --")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        ' 32.5 + 2.5 + 2.5 + 2.5 = 40.0.
        PrintLine(110, " 40") : PrintLine(110, "40.0")
        PrintLine(110, " 49") : PrintLine(110, "32.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "2.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "LONG2")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "--------  -  -  --------  -  -")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     6")
        ' 30.0 + 2.5 + 1.25 + 2.5 + 1.25 + 2.5 = 40.0, with 73 = 6 items.
        PrintLine(110, " 40") : PrintLine(110, "40.0")
        PrintLine(110, " 49") : PrintLine(110, "30.0")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        PrintLine(110, " 49") : PrintLine(110, "1.25")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' LONG3: 37.5 + 2.5 = 40.0, the same cycle length as LONG1 and LONG2 but with a single
        ' gap.
        PrintLine(110, "  2") : PrintLine(110, "LONG3")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "+++++++++++++++..+++++++++++++++")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "40.0")
        PrintLine(110, " 49") : PrintLine(110, "37.5")
        PrintLine(110, " 49") : PrintLine(110, "-2.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' LONG4: 75.0 + 5.0 = 80.0, which is LONG3 with both items doubled.
        PrintLine(110, "  2") : PrintLine(110, "LONG4")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "+++++++++++++++..+++++++++++++++")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     2")
        PrintLine(110, " 40") : PrintLine(110, "80.0")
        PrintLine(110, " 49") : PrintLine(110, "75.0")
        PrintLine(110, " 49") : PrintLine(110, "-5.0")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' LONG5: 37.5 + 7.5 + 7.5 + 7.5 = 60.0.
        PrintLine(110, "  2") : PrintLine(110, "LONG5")
        PrintLine(110, " 70") : PrintLine(110, "    64")
        PrintLine(110, "  3") : PrintLine(110, "----------  --  ----------  --")
        PrintLine(110, " 72") : PrintLine(110, "    65")
        PrintLine(110, " 73") : PrintLine(110, "     4")
        PrintLine(110, " 40") : PrintLine(110, "60.0")
        PrintLine(110, " 49") : PrintLine(110, "37.5")
        PrintLine(110, " 49") : PrintLine(110, "-7.5")
        PrintLine(110, " 49") : PrintLine(110, "7.5")
        PrintLine(110, " 49") : PrintLine(110, "-7.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dashed: 6 + 1.5 = 7.5. The lower-case entries from here on write some lengths without a
        ' decimal point, such as "6" and "12"; group 40 and 49 values are read as real numbers
        ' either way.
        PrintLine(110, "  2") : PrintLine(110, "dashed")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-------   -------------   ------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    2")
        PrintLine(110, " 40") : PrintLine(110, "7.5")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dashed_spaced: 6 + 6 = 12, a dash and a gap of equal length.
        PrintLine(110, "  2") : PrintLine(110, "dashed_spaced")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "----        --------        ----")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    2")
        PrintLine(110, " 40") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-6")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' long_dashed_dotted: 12 + 1.5 + 0.25 + 1.5 = 15.25; the 0.25 item is the dot.
        PrintLine(110, "  2") : PrintLine(110, "long_dashed_dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "------------- --- --------------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    4")
        PrintLine(110, " 40") : PrintLine(110, "15.25")
        PrintLine(110, " 49") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' 12 + 1.5 + 0.25 + 1.5 + 0.25 + 1.5 = 17, one more dot and gap than long_dashed_dotted.
        PrintLine(110, "  2") : PrintLine(110, "long_dashed_double-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "----------- --- --- ------------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    6")
        PrintLine(110, " 40") : PrintLine(110, "17")
        PrintLine(110, " 49") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "long_dashed_triplicate-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "--------- --- --- --- ----------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    8")
        ' 12 + 4 × 1.5 + 3 × 0.25 = 18.75, with 73 = 8 items.
        PrintLine(110, " 40") : PrintLine(110, "18.75")
        PrintLine(110, " 49") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dotted: 0.25 + 1.5 = 1.75.
        PrintLine(110, "  2") : PrintLine(110, "dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "   -       -       -       -")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    2")
        PrintLine(110, " 40") : PrintLine(110, "1.75")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' chain: 12 + 1.5 + 3.5 + 1.5 = 18.5.
        PrintLine(110, "  2") : PrintLine(110, "chain")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-------------- -- --------------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    4")
        PrintLine(110, " 40") : PrintLine(110, "18.5")
        PrintLine(110, " 49") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "3.5")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' chain_double_dash: 12 + 1.5 + 2 × (3.5 + 1.5) = 23.5.
        PrintLine(110, "  2") : PrintLine(110, "chain_double_dash")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "------------ -- -- -------------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    6")
        PrintLine(110, " 40") : PrintLine(110, "23.5")
        PrintLine(110, " 49") : PrintLine(110, "12")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "3.5")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "3.5")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dashed_dotted: 6 + 1.5 + 0.25 + 1.5 = 9.25.
        PrintLine(110, "  2") : PrintLine(110, "dashed_dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-----------     -     ----------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    4")
        PrintLine(110, " 40") : PrintLine(110, "9.25")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' double-dashed_dotted: 2 × (6 + 1.5) + 0.25 + 1.5 = 16.75.
        PrintLine(110, "  2") : PrintLine(110, "double-dashed_dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "------   -----------   -   -----")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    6")
        PrintLine(110, " 40") : PrintLine(110, "16.75")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dashed_double-dotted: 6 + 1.5 + 2 × (0.25 + 1.5) = 11.
        PrintLine(110, "  2") : PrintLine(110, "dashed_double-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "---------    -    -    ---------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    6")
        PrintLine(110, " 40") : PrintLine(110, "11")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' double-dashed_double-dotted: 2 × (6 + 1.5) + 2 × (0.25 + 1.5) = 18.5.
        PrintLine(110, "  2") : PrintLine(110, "double-dashed_double-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-----   ---------   -   -   ----")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    8")
        PrintLine(110, " 40") : PrintLine(110, "18.5")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        ' dashed_triplicate-dotted: 6 + 1.5 + 3 × (0.25 + 1.5) = 12.75.
        PrintLine(110, "  2") : PrintLine(110, "dashed_triplicate-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-------    -    -    -    ------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    8")
        PrintLine(110, " 40") : PrintLine(110, "12.75")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        '****
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "double-dashed_triplicate-dotted")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "-----  ---------  -  -  -  -----")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "   10")
        ' 6 + 1.5 + 6 + 1.5 + 3 × (0.25 + 1.5) = 20.25, with 73 = 10 items.
        PrintLine(110, " 40") : PrintLine(110, "20.25")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "6")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, " 49") : PrintLine(110, "0.25")
        PrintLine(110, " 49") : PrintLine(110, "-1.5")
        PrintLine(110, "  0") : PrintLine(110, "LTYPE")
        PrintLine(110, "  2") : PrintLine(110, "undefined")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, "  3") : PrintLine(110, "--------------------------------")
        PrintLine(110, " 72") : PrintLine(110, "   65")
        PrintLine(110, " 73") : PrintLine(110, "    0")
        PrintLine(110, " 40") : PrintLine(110, "0")
        ' ENDTAB closes LTYPE before the STYLE table starts.
        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        '***************************************************************************************

        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "STYLE")
        ' Group 5 is a handle and group 100 a subclass marker; only the STYLE table carries them.
        PrintLine(110, "  5") : PrintLine(110, "3")
        PrintLine(110, "100") : PrintLine(110, "AcDbSymbolTable")
        PrintLine(110, " 70") : PrintLine(110, "     1")
        ' This STANDARD entry writes 0 in group 70, where the JW header writes 64 for the same
        ' style.
        PrintLine(110, "  0") : PrintLine(110, "STYLE")
        PrintLine(110, "  5") : PrintLine(110, "10")
        PrintLine(110, "100") : PrintLine(110, "AcDbSymbolTableRecord")
        PrintLine(110, "100") : PrintLine(110, "AcDbTextStyleTableRecord")
        PrintLine(110, "  2") : PrintLine(110, "STANDARD")
        PrintLine(110, " 70") : PrintLine(110, "     0")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        PrintLine(110, " 41") : PrintLine(110, "1.0")
        PrintLine(110, " 50") : PrintLine(110, "0.0")
        PrintLine(110, " 71") : PrintLine(110, "     0")
        ' Group 42 is the last height used: 0.2 here and 1.0 for TATEGAKI. Group 40 = 0.0 leaves
        ' the height free in both styles, so each TEXT entity's own group 40 sets its height.
        PrintLine(110, " 42") : PrintLine(110, "0.2")
        ' The font names here are lower case, and the big font carries ".shx", unlike "TXT" and
        ' "BIGFONT" in the JW header.
        PrintLine(110, "  3") : PrintLine(110, "txt")
        PrintLine(110, "  4") : PrintLine(110, "bigfont.shx")

        ' TATEGAKI is a second style entry with its own handle, "26", so the table holds two
        ' styles even though group 70 above it reads 1.
        PrintLine(110, "  0") : PrintLine(110, "STYLE")
        PrintLine(110, "  5") : PrintLine(110, "26")
        PrintLine(110, "100") : PrintLine(110, "AcDbSymbolTableRecord")
        PrintLine(110, "100") : PrintLine(110, "AcDbTextStyleTableRecord")
        PrintLine(110, "  2") : PrintLine(110, "TATEGAKI")
        ' The flag value 68 is 64 plus 4, and DXF defines flag 4 as vertical text; the STANDARD
        ' entry above has 0.
        PrintLine(110, " 70") : PrintLine(110, "    68")
        PrintLine(110, " 40") : PrintLine(110, "0.0")
        PrintLine(110, " 41") : PrintLine(110, "1.0")
        PrintLine(110, " 50") : PrintLine(110, "0.0")
        PrintLine(110, " 71") : PrintLine(110, "     0")
        PrintLine(110, " 42") : PrintLine(110, "1.0")
        PrintLine(110, "  3") : PrintLine(110, "txt")
        PrintLine(110, "  4") : PrintLine(110, "bigfont.shx")

        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        '******
        PrintLine(110, "  0") : PrintLine(110, "TABLE")
        PrintLine(110, "  2") : PrintLine(110, "LAYER")
        ' Two LAYER entries follow, matching this count.
        PrintLine(110, " 70") : PrintLine(110, "    2")
        ' "_0-0_" has the underscore form that Out_DXF_ENTI builds under JWW when both the group
        ' and the lay value are "0".
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "_0-0_")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")

        'LAYER11
        PrintLine(110, "  0") : PrintLine(110, "LAYER")
        PrintLine(110, "  2") : PrintLine(110, "ADD_LINE")
        PrintLine(110, " 70") : PrintLine(110, "   64")
        PrintLine(110, " 62") : PrintLine(110, "    7")
        PrintLine(110, "  6") : PrintLine(110, "CONTINUOUS")

        '**************
        PrintLine(110, "  0") : PrintLine(110, "ENDTAB")
        PrintLine(110, "  0") : PrintLine(110, "ENDSEC")
        ' Unlike the JW header, this one writes a BLOCKS section between TABLES and ENTITIES.
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        ' The BLOCKS section is written empty; no entity written here refers to a block.
        PrintLine(110, "  2") : PrintLine(110, "BLOCKS")
        PrintLine(110, "  0") : PrintLine(110, "ENDSEC")
        PrintLine(110, "  0") : PrintLine(110, "SECTION")
        ' ENTITIES is left open for the loop in Out_Put_Dxf, as in the JW header, and the shared
        ' footer closes it.
        PrintLine(110, "  2") : PrintLine(110, "ENTITIES")
    End Sub
End Module
