' Reads bar, concrete and steel reference data from text files under Master_Dir and Data_Dir, and
' turns it into lengths and sizes. Get_Bar_pos_Add must run before Calc_Bar_Length, Set_Bar_Fuk
' and Set_Bar_Fuk_R, because it fills the shared tables steelBar_za_kyo, steelBar_te, steelBar_fu
' and steelBar_fkl that those routines search. When a file has no data, every table except
' steelBar_za_kyo gets built-in rows. Get_Steel_pos_Add likewise sets the bolt and plate defaults
' that Calc_Bolt_Length and Set_Gpl_Data read. Get_Mas_con_Fc and Get_Mas_Bar_kei supply the
' strength and diameter that Calc_Bar_Length takes as arguments, and calculations return their
' results and any stop message through ByRef parameters.
Option Strict Off
Option Explicit On

''' <summary>
''' Every table these routines fill or read (steelBar_te, steelBar_fu, the Bolt_ and Gpl_ values and
''' others) is a shared variable rather than a parameter. Results therefore depend on the load
''' routines having run first.
''' </summary>
Module Module_Sharing_Material_Add
    ''' <summary>
    ''' Looks up grade In_FC in mas_Con_Zai.dat under Master_Dir and sets f_c and the four L values
    ''' from columns 1 to 5. Each S value is its L value times the factor in columns 6 to 9. When
    ''' the file is missing or empty, or no line matches, every ByRef output keeps the value the
    ''' caller passed in, so callers must preset them.
    ''' </summary>
    Public Sub Get_Con_Material(In_FC As String, ByRef f_c As Double, ByRef Latu As Double, ByRef Lsen As Double,
                            ByRef Lfup As Double, ByRef Lfel As Double, ByRef Satu As Double, ByRef Ssen As Double, ByRef Sfup As Double, ByRef Sfel As Double)

        Dim Get_file As String
        Dim igyo As Short
        Dim gn As Short
        Dim kyo() As Object
        Dim c, sbuf, [From] As String
        Dim FR, i As Short

        ' Trimmed so that leading or trailing spaces in the argument do not prevent a match with
        ' the first column.
        In_FC = Trim(In_FC)

        Get_file = Master_Dir & "\mas_Con_Zai.dat"

        ' Dir returns an empty string for a path that does not exist, and FileLen rules out an
        ' empty file; in either case nothing is read.
        If Len(Dir(Get_file)) > 0 Then
            If FileLen(Get_file) > 0 Then
                ' File number 101 must not already be open when this runs, or FileOpen raises an
                ' error.
                FileOpen(101, Get_file, OpenMode.Input)

                gn = 10
                ReDim kyo(gn)
                sbuf = ""
                [From] = ""

                Do While Not EOF(101)

                    sbuf = LineInput(101)
                    ' Re-dimensioning clears every cell before each line is parsed, so a short
                    ' line cannot inherit values left in kyo by the previous line.
                    ReDim kyo(gn)

                    Call Line_Analysis_IO(sbuf, kyo, gn)

                    ' Only the first matching line is used: Exit Do ends the scan, so a later line
                    ' with the same grade is never read.
                    If In_FC = kyo(0) Then
                        f_c = Val(kyo(1))

                        Latu = Val(kyo(2))
                        Lsen = Val(kyo(3))
                        Lfup = Val(kyo(4))
                        Lfel = Val(kyo(5))

                        ' Math.Round with two digits uses banker's rounding by default. An L value
                        ' of 10 with a factor of 1.5 gives 15, while a product of 0.125 gives
                        ' 0.12, not 0.13.
                        Satu = Math.Round(Latu * Val(kyo(6)), 2)
                        Ssen = Math.Round(Lsen * Val(kyo(7)), 2)
                        Sfup = Math.Round(Lfup * Val(kyo(8)), 2)
                        Sfel = Math.Round(Lfel * Val(kyo(9)), 2)
                        Exit Do
                    End If
                Loop

                FileClose(101)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Builds four shared tables from Data_Dir: steelBar_za_kyo from SteelBar_zai.dat (columns 0 to
    ''' 6 per bar), steelBar_te from SteelBar_tei.dat, steelBar_fu from SteelBar_fuk.dat and the
    ''' two-cell steelBar_fkl from SteelBar_ful.dat. The first three are each sized by a counting
    ''' pass, then filled by a second pass after a rewind. The first index of each two-dimensional
    ''' table is the column and the second is the row.
    ''' </summary>
    Public Sub Get_Bar_pos_Add()

        Dim Get_file As String

        Dim c As String
        Dim igyo As Short, gn As Short, rn As Short
        Dim kyo() As Object
        Dim i As Short
        Dim FR As Boolean

        Get_file = Data_Dir & "\SteelBar_zai.dat"
        Dim Get_file_te As String = Data_Dir & "\SteelBar_tei.dat"
        Dim Get_file_fuk As String = Data_Dir & "\SteelBar_fuk.dat"
        Dim Get_file_ful As String = Data_Dir & "\SteelBar_ful.dat"

        c = ""
        igyo = 0
        gn = 30
        ReDim kyo(gn)

        ' steelBar_za_kyo starts cleared as 7 columns by 1 row, and that is what Calc_Bar_Length
        ' searches when SteelBar_zai.dat is missing or empty.
        steelBar_za_gn = 0
        steelBar_za_rn = 6
        ReDim steelBar_za_kyo(steelBar_za_rn, steelBar_za_gn)

        If Len(Dir(Get_file)) > 0 Then

            If FileLen(Get_file) > 0 Then

                ' File number 1 is reused by every reader in this routine. That only works because
                ' each FileClose(1) runs before the next FileOpen(1).
                FileOpen(1, Get_file, OpenMode.Input)

                steelBar_te_gn = 0

                ' The first pass only counts lines with non-blank text, to size the array; nothing
                ' is parsed yet.
                Do While Not EOF(1)

                    c = LineInput(1)

                    If Len(Trim(c)) > 0 Then
                        steelBar_za_gn = steelBar_za_gn + 1
                    End If
                Loop

                ' The count becomes an upper bound: 5 data lines give a bound of 4 (rows 0 to 4).
                ' A count of 1 is left at 1, so a single data line still gets rows 0 and 1, and a
                ' count of 0 leaves one empty row 0.
                If steelBar_za_gn > 1 Then
                    steelBar_za_gn = steelBar_za_gn - 1
                End If

                ReDim steelBar_za_kyo(steelBar_za_rn, steelBar_za_gn)

                igyo = 0

                ' Seek to byte position 1 rewinds the open input file, so the second pass starts
                ' again at the first line without reopening it.
                Seek(1, 1)

                Do While Not EOF(1)

                    c = LineInput(1)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    ' A row is stored only when the parsed first column is non-blank, and igyo
                    ' advances only then, so stored rows stay packed from row 0.
                    If Len(Trim(CStr(kyo(0)))) > 0 Then
                        For rn = 0 To steelBar_za_rn
                            steelBar_za_kyo(rn, igyo) = CStr(kyo(rn))
                        Next

                        igyo = igyo + 1
                    End If
                Loop

                FileClose(1)

            End If
        End If

        ' Default shape before reading is 26 value cells (0 to 25) by 7 rows. steelBar_te_gn is
        ' the row bound that Calc_Bar_Length loops up to.
        steelBar_te_gn = 6
        steelBar_te_rn = 25
        ReDim steelBar_te(steelBar_te_rn, steelBar_te_gn)

        FR = False

        If Len(Dir(Get_file_te)) > 0 Then

            If FileLen(Get_file_te) > 0 Then

                FileOpen(1, Get_file_te, OpenMode.Input)

                steelBar_te_gn = 0

                Do While Not EOF(1)

                    c = LineInput(1)

                    If Len(Trim(c)) > 0 Then
                        ' FR records that the file had at least one non-blank line. If it stays
                        ' False, the built-in rows further down replace whatever was read.
                        FR = True
                        steelBar_te_gn = steelBar_te_gn + 1
                    End If
                Loop

                If steelBar_te_gn > 1 Then
                    steelBar_te_gn = steelBar_te_gn - 1
                End If

                ReDim steelBar_te(steelBar_te_rn, steelBar_te_gn)

                igyo = 0

                Seek(1, 1)

                Do While Not EOF(1)

                    c = LineInput(1)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    If Len(Trim(CStr(kyo(0)))) > 0 Then

                        ' File columns are regrouped as they are copied. Cells 0 and 1 and each
                        ' grade's first three values come from file columns 0 to 13 in order (0–4,
                        ' 5–7, 8–10, 11–13). The grades' last two values come from file columns 18
                        ' to 25, and file columns 14 to 17 fill cells 22 to 25. Each grade
                        ' therefore gets five consecutive cells: 2–6, 7–11, 12–16 and 17–21.
                        For rn = 0 To 4
                            steelBar_te(rn, igyo) = CStr(kyo(rn))
                        Next
                        For rn = 5 To 6
                            ' For rn 5 and 6 this reads kyo(18) and kyo(19). The first grade's
                            ' five cells are thus file columns 2, 3, 4, 18 and 19.
                            steelBar_te(rn, igyo) = CStr(kyo(rn + 13))
                        Next
                        For rn = 7 To 9
                            steelBar_te(rn, igyo) = CStr(kyo(rn - 2))
                        Next
                        For rn = 10 To 11
                            steelBar_te(rn, igyo) = CStr(kyo(rn + 10))
                        Next
                        For rn = 12 To 14
                            steelBar_te(rn, igyo) = CStr(kyo(rn - 4))
                        Next
                        For rn = 15 To 16
                            steelBar_te(rn, igyo) = CStr(kyo(rn + 7))
                        Next
                        For rn = 17 To 19
                            steelBar_te(rn, igyo) = CStr(kyo(rn - 6))
                        Next
                        For rn = 20 To 21
                            steelBar_te(rn, igyo) = CStr(kyo(rn + 4))
                        Next
                        For rn = 22 To 25
                            ' rn − 8 maps cells 22 to 25 onto file columns 14 to 17. These are the
                            ' values Calc_Bar_Length uses for L3 and L3h, plus the minimum it
                            ' compares against.
                            steelBar_te(rn, igyo) = CStr(kyo(rn - 8))
                        Next

                        igyo = igyo + 1
                    End If
                Loop

                FileClose(1)

            End If
        End If

        ' These built-in bands are used when the file yields no non-blank line. steelBar_te_gn
        ' is 6 with only rows 0–5 filled, and row 6 matches no positive strength. An empty cell
        ' means the grade has no value in that band: it becomes "d" in Calc_Bar_Length and yields
        ' a length of zero.
        If Not FR Then

            steelBar_te_gn = 6
            ReDim steelBar_te(steelBar_te_rn, steelBar_te_gn)

            igyo = 0
            steelBar_te(0, igyo) = "18"
            steelBar_te(1, igyo) = "18"
            steelBar_te(2, igyo) = "45"
            steelBar_te(3, igyo) = "40"
            steelBar_te(4, igyo) = "30"
            steelBar_te(5, igyo) = "20"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "50"
            steelBar_te(8, igyo) = "40"
            steelBar_te(9, igyo) = "30"
            steelBar_te(10, igyo) = "20"
            steelBar_te(11, igyo) = "20"
            steelBar_te(12, igyo) = ""
            steelBar_te(13, igyo) = ""
            steelBar_te(14, igyo) = ""
            steelBar_te(15, igyo) = ""
            steelBar_te(16, igyo) = ""
            steelBar_te(17, igyo) = ""
            steelBar_te(18, igyo) = ""
            steelBar_te(19, igyo) = ""
            steelBar_te(20, igyo) = ""
            steelBar_te(21, igyo) = ""
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"

            igyo = 1
            steelBar_te(0, igyo) = "21"
            steelBar_te(1, igyo) = "21"
            steelBar_te(2, igyo) = "40"
            steelBar_te(3, igyo) = "35"
            steelBar_te(4, igyo) = "25"
            steelBar_te(5, igyo) = "15"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "45"
            steelBar_te(8, igyo) = "35"
            steelBar_te(9, igyo) = "25"
            steelBar_te(10, igyo) = "20"
            steelBar_te(11, igyo) = "20"
            steelBar_te(12, igyo) = "50"
            steelBar_te(13, igyo) = "40"
            steelBar_te(14, igyo) = "30"
            steelBar_te(15, igyo) = "20"
            steelBar_te(16, igyo) = "20"
            steelBar_te(17, igyo) = ""
            steelBar_te(18, igyo) = ""
            steelBar_te(19, igyo) = ""
            steelBar_te(20, igyo) = ""
            steelBar_te(21, igyo) = ""
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"


            igyo = 2
            ' Cells 0 and 1 are the inclusive strength range that Calc_Bar_Length tests. This row
            ' matches con_kyoudo from 24 through 27; a value of 28 is below the next row's 30, so
            ' it matches no built-in row.
            steelBar_te(0, igyo) = "24"
            steelBar_te(1, igyo) = "27"
            steelBar_te(2, igyo) = "35"
            steelBar_te(3, igyo) = "30"
            steelBar_te(4, igyo) = "20"
            steelBar_te(5, igyo) = "15"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "40"
            steelBar_te(8, igyo) = "35"
            steelBar_te(9, igyo) = "25"
            steelBar_te(10, igyo) = "20"
            steelBar_te(11, igyo) = "15"
            steelBar_te(12, igyo) = "45"
            steelBar_te(13, igyo) = "40"
            steelBar_te(14, igyo) = "30"
            steelBar_te(15, igyo) = "20"
            steelBar_te(16, igyo) = "20"
            steelBar_te(17, igyo) = "55"
            steelBar_te(18, igyo) = "45"
            steelBar_te(19, igyo) = "35"
            steelBar_te(20, igyo) = "25"
            steelBar_te(21, igyo) = "0"
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"

            igyo = 3
            steelBar_te(0, igyo) = "30"
            steelBar_te(1, igyo) = "36"
            steelBar_te(2, igyo) = "35"
            steelBar_te(3, igyo) = "30"
            steelBar_te(4, igyo) = "20"
            steelBar_te(5, igyo) = "15"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "35"
            steelBar_te(8, igyo) = "30"
            steelBar_te(9, igyo) = "20"
            steelBar_te(10, igyo) = "15"
            steelBar_te(11, igyo) = "15"
            steelBar_te(12, igyo) = "40"
            steelBar_te(13, igyo) = "35"
            steelBar_te(14, igyo) = "25"
            steelBar_te(15, igyo) = "20"
            steelBar_te(16, igyo) = "15"
            steelBar_te(17, igyo) = "50"
            steelBar_te(18, igyo) = "40"
            steelBar_te(19, igyo) = "30"
            steelBar_te(20, igyo) = "25"
            steelBar_te(21, igyo) = ""
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"

            igyo = 4
            steelBar_te(0, igyo) = "39"
            steelBar_te(1, igyo) = "45"
            steelBar_te(2, igyo) = "30"
            steelBar_te(3, igyo) = "25"
            steelBar_te(4, igyo) = "15"
            steelBar_te(5, igyo) = "15"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "35"
            steelBar_te(8, igyo) = "30"
            steelBar_te(9, igyo) = "20"
            steelBar_te(10, igyo) = "15"
            steelBar_te(11, igyo) = "15"
            steelBar_te(12, igyo) = "40"
            steelBar_te(13, igyo) = "35"
            steelBar_te(14, igyo) = "25"
            steelBar_te(15, igyo) = "15"
            steelBar_te(16, igyo) = "15"
            steelBar_te(17, igyo) = "45"
            steelBar_te(18, igyo) = "40"
            steelBar_te(19, igyo) = "30"
            steelBar_te(20, igyo) = "20"
            steelBar_te(21, igyo) = ""
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"

            igyo = 5
            steelBar_te(0, igyo) = "48"
            steelBar_te(1, igyo) = "60"
            steelBar_te(2, igyo) = "30"
            steelBar_te(3, igyo) = "25"
            steelBar_te(4, igyo) = "15"
            steelBar_te(5, igyo) = "15"
            steelBar_te(6, igyo) = "15"
            steelBar_te(7, igyo) = "30"
            steelBar_te(8, igyo) = "25"
            steelBar_te(9, igyo) = "15"
            steelBar_te(10, igyo) = "15"
            steelBar_te(11, igyo) = "15"
            steelBar_te(12, igyo) = "35"
            steelBar_te(13, igyo) = "30"
            steelBar_te(14, igyo) = "20"
            steelBar_te(15, igyo) = "15"
            steelBar_te(16, igyo) = "15"
            steelBar_te(17, igyo) = "40"
            steelBar_te(18, igyo) = "35"
            steelBar_te(19, igyo) = "25"
            steelBar_te(20, igyo) = "20"
            steelBar_te(21, igyo) = ""
            steelBar_te(22, igyo) = "20"
            steelBar_te(23, igyo) = "10"
            steelBar_te(24, igyo) = "10"
            steelBar_te(25, igyo) = "150"
        End If

        ' The default shape is 18 cells by 11 rows, matching the built-in list of eleven bar sizes
        ' used when the file gives nothing.
        steelBar_fu_gn = 10
        steelBar_fu_rn = 17
        ReDim steelBar_fu(steelBar_fu_rn, steelBar_fu_gn)

        FR = False

        If Len(Dir(Get_file_fuk)) > 0 Then

            If FileLen(Get_file_fuk) > 0 Then

                FileOpen(1, Get_file_fuk, OpenMode.Input)

                steelBar_fu_gn = 0

                Do While Not EOF(1)

                    c = LineInput(1)

                    If Len(Trim(c)) > 0 Then
                        FR = True
                        steelBar_fu_gn = steelBar_fu_gn + 1
                    End If
                Loop

                If steelBar_fu_gn > 1 Then
                    steelBar_fu_gn = steelBar_fu_gn - 1
                End If

                ReDim steelBar_fu(steelBar_fu_rn, steelBar_fu_gn)

                igyo = 0

                Seek(1, 1)

                Do While Not EOF(1)

                    c = LineInput(1)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    If Len(Trim(CStr(kyo(0)))) > 0 Then
                        For rn = 0 To steelBar_fu_rn
                            ' Cells are copied in file order, so file column 0 must hold the bar
                            ' name that Set_Bar_Fuk and Set_Bar_Fuk_R compare with In_ykei.
                            steelBar_fu(rn, igyo) = CStr(kyo(rn))
                        Next
                        igyo = igyo + 1
                    End If
                Loop

                FileClose(1)

            End If
        End If

        ' The built-in rows are D10 to D41. Only cells 0 to 7 are filled; cells 8 to 17 stay
        ' empty.
        If Not FR Then
            steelBar_fu_gn = 10
            ReDim steelBar_fu(steelBar_fu_rn, steelBar_fu_gn)
            igyo = 0
            steelBar_fu(0, 0) = "D10"
            steelBar_fu(0, 1) = "D13"
            steelBar_fu(0, 2) = "D16"
            steelBar_fu(0, 3) = "D19"
            steelBar_fu(0, 4) = "D22"
            steelBar_fu(0, 5) = "D25"
            steelBar_fu(0, 6) = "D29"
            steelBar_fu(0, 7) = "D32"
            steelBar_fu(0, 8) = "D35"
            steelBar_fu(0, 9) = "D38"
            steelBar_fu(0, 10) = "D41"

            ' Cells 1 to 3 are read for 180-degree bends by grades SD295/SD295A, SD345 and SD390.
            ' The first three sizes get 3, 3 and 5, and the rest get 4, 4 and 5.
            For igyo = 0 To 2
                steelBar_fu(1, igyo) = "3"
                steelBar_fu(2, igyo) = "3"
                steelBar_fu(3, igyo) = "5"
            Next
            For igyo = 3 To 10
                steelBar_fu(1, igyo) = "4"
                steelBar_fu(2, igyo) = "4"
                steelBar_fu(3, igyo) = "5"
            Next


            ' Cells 4 to 7 serve 90-degree bends for SD295/SD295A, SD345, SD390 and SD490. Cells 4
            ' and 5 rise from 3 to 4 at D19 (row 3), and cell 7 rises from 5 to 6 at D29 (row 6).
            For igyo = 0 To 2
                steelBar_fu(4, igyo) = "3"
                steelBar_fu(5, igyo) = "3"
                steelBar_fu(6, igyo) = "5"
                steelBar_fu(7, igyo) = "5"
            Next
            For igyo = 3 To 5
                steelBar_fu(4, igyo) = "4"
                steelBar_fu(5, igyo) = "4"
                steelBar_fu(6, igyo) = "5"
                steelBar_fu(7, igyo) = "5"
            Next
            For igyo = 6 To 10
                steelBar_fu(4, igyo) = "4"
                steelBar_fu(5, igyo) = "4"
                steelBar_fu(6, igyo) = "5"
                steelBar_fu(7, igyo) = "6"
            Next
        End If

        ' SteelBar_ful.dat is read in one pass with no sizing. Each line with a non-blank first
        ' column overwrites steelBar_fkl(0) and (1), so the last such line wins.
        FR = False

        If Len(Dir(Get_file_ful)) > 0 Then

            If FileLen(Get_file_ful) > 0 Then

                FileOpen(1, Get_file_ful, OpenMode.Input)

                Seek(1, 1)

                Do While Not EOF(1)

                    c = LineInput(1)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    If Len(Trim(CStr(kyo(0)))) > 0 Then
                        FR = True
                        For i = 0 To 1
                            ' CStr(Val(...)) stores the numeric reading of the cell text, so text
                            ' with no leading number is stored as "0".
                            steelBar_fkl(i) = CStr(Val(kyo(i)))
                        Next
                    End If
                Loop

                FileClose(1)

            End If
        End If

        ' These are the fallback extra lengths in multiples of d: 4 in cell 0 for 180-degree bends
        ' and 8 in cell 1 for 90-degree bends. Set_Bar_Fuk reads them when its In_yod is blank.
        If Not FR Then

            igyo = 0
            steelBar_fkl(0) = CStr(4)
            steelBar_fkl(1) = CStr(8)

        End If

    End Sub

    ''' <summary>
    ''' Finds the line of mas_Concrete.dat whose column 4 equals In_sek (both trimmed) and returns
    ''' its column 7 as con_Kyoudo. A message is set only when the file exists, is non-empty and
    ''' gives no positive value. A missing or empty file returns 0 with an empty ret_String, so
    ''' Calc_Bar_Length's own check must reject the zero.
    ''' </summary>
    Public Sub Get_Mas_con_Fc(In_sek As String, ByRef con_Kyoudo As Double, ByRef ret_String As String)

        Dim Get_file As String = ""

        ret_String = ""
        con_Kyoudo = 0

        Get_file = Data_Dir & "\mas_Concrete.dat"

        If Len(Dir(Get_file)) > 0 Then

            If FileLen(Get_file) > 0 Then

                ' File number 91 is also used by Get_Mas_Bar_kei. Each routine closes it after its
                ' scan, so the two can run one after the other but not interleaved.
                FileOpen(91, Get_file, OpenMode.Input)

                Dim gn As Short = 15
                Dim kyo(gn) As Object
                Dim c As String = ""
                Dim rn As Integer

                rn = 0
                Do While Not EOF(91)

                    c = LineInput(91)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    ' The first matching line wins. A match whose column 7 is not numeric gives 0
                    ' and still ends the scan, and the check below then reports it.
                    If Trim(In_sek) = Trim(CStr(kyo(4))) Then
                        con_Kyoudo = Val(kyo(7))
                        Exit Do
                    End If
                Loop

                FileClose(91)

                If con_Kyoudo <= 0 Then
                    ret_String = "鉄筋長計算(継手,定着)：ｺﾝｸﾘｰﾄ強度呼称" & "<" & In_sek & ">" & "ｺﾝｸﾘｰﾄ強度値がﾏｽﾀｰに見あたりません。" & "◆処理中断"
                    Exit Sub
                End If

            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Scans mas_SteelBar.dat for lines whose column 11 is the label 鉄筋数量 and whose column 4 equals
    ''' In_yoKei, and returns column 7 divided by 1000. ret_String is cleared but never given a
    ''' message here. A missing entry shows up only as ret_kei = 0, which Calc_Bar_Length rejects
    ''' with its own message.
    ''' </summary>
    Public Sub Get_Mas_Bar_kei(In_yoKei As String, ByRef ret_kei As Double, ByRef ret_String As String)

        Dim Get_file As String = ""

        ret_String = ""
        ret_kei = 0

        Get_file = Data_Dir & "\mas_SteelBar.dat"

        If Len(Dir(Get_file)) > 0 Then

            If FileLen(Get_file) > 0 Then

                FileOpen(91, Get_file, OpenMode.Input)

                Dim gn As Short = 15
                Dim kyo(gn) As Object
                Dim c As String = ""
                Dim rn As Integer

                rn = 0
                Do While Not EOF(91)

                    c = LineInput(91)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(c, kyo, gn)

                    If Trim(CStr(kyo(11))) = "鉄筋数量" Then
                        If Trim(In_yoKei) = Trim(CStr(kyo(4))) Then
                            ' Dividing by 1000 turns a column value of 13 into 0.013. That is the
                            ' scale Calc_Bar_Length multiplies its d coefficients by.
                            ret_kei = Val(kyo(7)) / 1000

                            Exit Do
                        End If
                    End If
                Loop

                FileClose(91)

            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Turns the length text In_Length into ret_Length, formatted with two decimals. A code L1, L2,
    ''' L2h, La, Lb, L3 or L3h is first replaced by coefficient text such as "40d", taken from the
    ''' steelBar_te row whose strength range holds con_kyoudo. Text containing d is then multiplied
    ''' by bar_kei, and plain numbers are divided by 1000. On any stop, ret_String gets a message
    ''' and ret_Length stays empty.
    ''' </summary>
    Public Sub Calc_Bar_Length(In_kei As String, In_Bkyo As String, bar_kei As Double,
                               In_Length As String, In_bui As String, con_kyoudo As Double,
                               ByRef ret_Length As String, ByRef ret_String As String)

        ret_String = ""
        ret_Length = ""

        ' The checks run in this order and stop at the first failure, so a blank In_kei is
        ' reported even when other arguments are also missing.
        If Not Len(Trim(In_kei)) > 0 Then
            ret_String = "鉄筋長計算(継手,定着)：" & "<鉄筋径>が空白です。" & "◆処理中断"
            Exit Sub
        End If

        If Not Len(Trim(In_Length)) > 0 Then
            ret_String = "鉄筋長計算(継手,定着)：" & "<長さ>が空白です。" & "◆処理中断"
            Exit Sub
        End If

        ' A bar_kei of 0 or less is rejected before any code handling, because even a plain "40d"
        ' needs the diameter.
        If bar_kei <= 0 Then
            ret_String = "鉄筋長計算(継手,定着)：鉄筋呼称" & "<" & In_kei & ">" & "鉄筋直径がﾏｽﾀｰに見あたりません。" & "◆処理中断"
            Exit Sub
        End If

        ' Only text beginning with L goes through the table lookup; text such as "35d" or "1200"
        ' goes straight to the conversion below.
        If Left(Trim(In_Length), 1) = "L" Then

            If Not Len(Trim(In_bui)) > 0 Then
                ret_String = "鉄筋長計算(継手,定着)：" & "<" & In_Length & ">" & "が指定されていますが、<部位>が空白です。" & "◆処理中断"
                Exit Sub
            End If

            ' Rejects a strength of 0 or below, which is what Get_Mas_con_Fc returns when it finds
            ' nothing.
            If Not Val(con_kyoudo) > 0 Then
                ret_String = "鉄筋長計算(継手,定着)：" & "<" & In_Length & ">" & "が指定されていますが、<ｺﾝｸﾘｰﾄ強度>が空白です。" & "◆処理中断"
                Exit Sub
            End If

            ' Any other text beginning with L, such as "L4", stops here with a message.
            If Trim(In_Length) <> "L1" And Trim(In_Length) <> "L2" And Trim(In_Length) <> "L2h" _
                And Trim(In_Length) <> "La" And Trim(In_Length) <> "Lb" And Trim(In_Length) <> "L3" _
                    And Trim(In_Length) <> "L3h" Then

                ret_String = "鉄筋長計算(継手,定着)：" & "<" & In_Length & ">" & "が指定されていますが、" & "<L1,L2,L2h,L3,L3h,La,Lb>以外は摘要外です。" & "◆処理中断"
                Exit Sub
            End If

            Dim i As Short
            Dim Bar_Syu As String = In_Bkyo

            ' When the caller gives no grade, the first steelBar_za_kyo row whose column 4 exactly
            ' equals In_kei supplies the grade from column 3.
            If Not Len(Trim(Bar_Syu)) > 0 Then
                For i = 0 To steelBar_za_gn
                    If steelBar_za_kyo(4, i) = In_kei Then
                        Bar_Syu = steelBar_za_kyo(3, i)
                        Exit For
                    End If
                Next
            End If

            If Not Len(Trim(Bar_Syu)) > 0 Then
                ret_String = "鉄筋長計算(継手,定着)：" & "鉄筋呼称" & "<" & In_kei & ">" & "鉄筋強度が鉄筋材料定義に見あたりません。" & "◆処理中断"
                Exit Sub
            End If

            ' Rows are tried from 0 up to steelBar_te_gn, and the first row whose range holds
            ' con_kyoudo and that yields a value ends the loop. If no row yields one (strength
            ' outside every range, grade not listed, or an L3 code without a matching part),
            ' In_Length keeps its code. The code has no d, so the conversion below returns "0.00"
            ' with no message.
            For i = 0 To steelBar_te_gn
                ' With the built-in rows, con_kyoudo 24 falls in row 2 (24 to 27). For SD345 and
                ' L1 that takes cell 7, "40", so In_Length becomes "40d".
                If con_kyoudo >= Val(steelBar_te(0, i)) And con_kyoudo <= Val(steelBar_te(1, i)) Then
                    If In_Length = "L1" Or In_Length = "L2" Or In_Length = "L2h" _
                        Or In_Length = "La" Or In_Length = "Lb" Then

                        ' Each grade owns five cells in the order L1, L2, L2h, La, Lb:
                        ' SD295/SD295A 2–6, SD345 7–11, SD390 12–16 and SD490 17–21. A grade not
                        ' listed here leaves In_Length unchanged, and the loop goes on to later
                        ' rows.
                        Select Case Bar_Syu
                            Case "SD295A", "SD295"
                                If In_Length = "L1" Then
                                    In_Length = steelBar_te(2, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2" Then
                                    In_Length = steelBar_te(3, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2h" Then
                                    In_Length = steelBar_te(4, i) & "d"
                                    Exit For

                                ElseIf In_Length = "La" Then
                                    In_Length = steelBar_te(5, i) & "d"
                                    Exit For

                                ElseIf In_Length = "Lb" Then
                                    In_Length = steelBar_te(6, i) & "d"
                                    Exit For

                                End If

                            Case "SD345"
                                If In_Length = "L1" Then
                                    In_Length = steelBar_te(7, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2" Then
                                    In_Length = steelBar_te(8, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2h" Then
                                    In_Length = steelBar_te(9, i) & "d"
                                    Exit For

                                ElseIf In_Length = "La" Then
                                    In_Length = steelBar_te(10, i) & "d"
                                    Exit For

                                ElseIf In_Length = "Lb" Then
                                    In_Length = steelBar_te(11, i) & "d"
                                    Exit For

                                End If

                            Case "SD390"
                                If In_Length = "L1" Then
                                    In_Length = steelBar_te(12, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2" Then
                                    In_Length = steelBar_te(13, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2h" Then
                                    In_Length = steelBar_te(14, i) & "d"
                                    Exit For

                                ElseIf In_Length = "La" Then
                                    In_Length = steelBar_te(15, i) & "d"
                                    Exit For

                                ElseIf In_Length = "Lb" Then
                                    In_Length = steelBar_te(16, i) & "d"
                                    Exit For

                                End If

                            Case "SD490"
                                If In_Length = "L1" Then
                                    In_Length = steelBar_te(17, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2" Then
                                    In_Length = steelBar_te(18, i) & "d"
                                    Exit For

                                ElseIf In_Length = "L2h" Then
                                    In_Length = steelBar_te(19, i) & "d"
                                    Exit For

                                ElseIf In_Length = "La" Then
                                    In_Length = steelBar_te(20, i) & "d"
                                    Exit For

                                ElseIf In_Length = "Lb" Then
                                    In_Length = steelBar_te(21, i) & "d"
                                    Exit For

                                End If
                        End Select


                    ElseIf ((In_Length = "L3") And (InStr(1, In_bui, "梁") <> 0)) Then
                        ' L3 and L3h depend on In_bui rather than the grade. Text containing 梁
                        ' uses cell 22 for L3 or cell 23 for L3h, and L3 with 床 uses cell 24. L3h
                        ' with only 床 is left unchanged.
                        In_Length = steelBar_te(22, i) & "d"
                        Exit For

                    ElseIf ((In_Length = "L3h") And (InStr(1, In_bui, "梁") <> 0)) Then
                        In_Length = steelBar_te(23, i) & "d"
                        Exit For

                    ElseIf ((In_Length = "L3") And (InStr(1, In_bui, "床") <> 0)) Then
                        In_Length = steelBar_te(24, i) & "d"
                        ' Cell 25 is a floor in the same units as the plain-number path. With cell
                        ' 24 = 10 and bar_kei = 0.013, 10 × 0.013 × 1000 = 130 is below 150, so
                        ' In_Length becomes "150" and is later divided by 1000. With bar_kei 0.019
                        ' (190), "10d" stands.
                        If Val(steelBar_te(25, i)) > (Val(steelBar_te(24, i)) * bar_kei) * 1000 Then
                            In_Length = Format(Val(steelBar_te(25, i)), "0")
                        End If
                        Exit For
                    End If

                End If
            Next
        End If

        ' Text with no d, or only one character long, is treated as a plain length divided by
        ' 1000: "1500" is passed to ToRoundUp as 1.5 with 2 digits and formatted "0.00". A code
        ' that was never replaced, such as "L2" or "Lb", contains no d and reads as 0.
        If InStr(1, In_Length, "d") = 0 Or Not Len(In_Length) > 1 Then

            ret_Length = Format(ToRoundUp(Val(In_Length) / 1000, 2), "0.00")
            Exit Sub

        End If

        ' Everything before the first d is the coefficient, so "40d" gives 40. CDbl raises an
        ' error if that text is not a number, as in "Xd".
        Dim Kansu As Double = CDbl(Mid(In_Length, 1, (InStr(1, In_Length, "d") - 1)))

        If Kansu < 0 Then
            ret_String = "鉄筋長計算(継手,定着)：" & "<" & In_Length & ">" & "が指定されていますが、<d>の係数が不正です。" & "◆処理中断"
        Else
            ' The coefficient times bar_kei goes through ToRoundUp with three digits and is shown
            ' with two: "40d" with bar_kei 0.019 gives "0.76".
            ret_Length = Format(ToRoundUp(Kansu * bar_kei, 3), "0.00")
        End If

    End Sub

    ''' <summary>
    ''' Returns a bend length for bar In_ykei as coefficient text "nd". It adds a bend part d, taken
    ''' from the first steelBar_fu row whose cell 0 equals In_ykei (cells 1–3 for "180", 4–7 for
    ''' "90"), to an extra part Kansu taken from In_yod or steelBar_fkl. An unknown bar, an angle
    ''' other than "180" or "90", or a grade with no cell for that angle returns a message and
    ''' leaves ret_te empty.
    ''' </summary>
    Public Sub Set_Bar_Fuk(ByRef In_ykei As String, ByRef In_dkei As Double, ByRef In_kyoudo As String, ByRef In_kak As String, ByRef In_yod As String, ByRef ret_te As String, ByRef ret_String As String)

        ret_te = ""
        ret_String = ""

        Dim d As Double = 0
        Dim FR As Boolean = False
        Dim i As Integer

        ' FR turns True only when a grade branch picks a cell, which is the condition checked
        ' after the loop.
        For i = 0 To steelBar_fu_gn
            If In_ykei = steelBar_fu(0, i) Then

                If In_kak = "180" Then

                    If In_kyoudo = "SD295A" Or In_kyoudo = "SD295" Then
                        d = Val(steelBar_fu(1, i))
                        FR = True

                    ElseIf In_kyoudo = "SD345" Then
                        d = Val(steelBar_fu(2, i))
                        FR = True

                    ElseIf In_kyoudo = "SD390" Then
                        d = Val(steelBar_fu(3, i))
                        FR = True
                    End If

                    ' This is a half-circle length from the table value. With the built-in D13 row
                    ' and SD345, (3 + 1) × 3.14 / 2 = 6.28, which is then passed to RoundUp.
                    d = RoundUp((((d + 1) * 3.14) / 2))

                ElseIf In_kak = "90" Then

                    If In_kyoudo = "SD295A" Or In_kyoudo = "SD295" Then
                        d = Val(steelBar_fu(4, i))
                        FR = True

                    ElseIf In_kyoudo = "SD345" Then
                        d = Val(steelBar_fu(5, i))
                        FR = True

                    ElseIf In_kyoudo = "SD390" Then
                        d = Val(steelBar_fu(6, i))
                        FR = True

                    ElseIf In_kyoudo = "SD490" Then
                        d = Val(steelBar_fu(7, i))
                        FR = True
                    End If

                    ' This is the quarter-circle form: a table value of 4 gives (4 + 1) × 3.14 / 4
                    ' = 3.925 before RoundUp.
                    d = RoundUp((((d + 1) * 3.14) / 4))
                End If

                Exit For
            End If

        Next

        If Not FR Then
            ret_String = "ﾌｯｸ長(R)計算ｴﾗｰ：" & In_ykei & " " & "鉄筋強度：" & In_kyoudo & " " & "ﾌｯｸ角度：" & In_kak & "°"
            Exit Sub
        End If

        Dim Kansu As Double = 0

        ' Kansu comes from In_yod when one is given. "10d" reads as 10; a leading d is not
        ' accepted, because the d must come after position 1. A plain number is converted into a
        ' multiple of the diameter.
        If Len(Trim(In_yod)) > 0 Then
            If InStr(1, In_yod, "d") > 1 Then
                Kansu = Val(Mid(In_yod, 1, (InStr(1, In_yod, "d") - 1)))

            ElseIf Val(In_yod) > 0 Then
                If In_dkei > 0 Then
                    ' The plain number is taken in thousandths of In_dkei's unit: In_yod "130"
                    ' with In_dkei 0.013 gives 130 / 13 = 10 before RoundUp. An In_dkei of 0 or
                    ' less leaves Kansu at 0.
                    Kansu = RoundUp((Val(In_yod) / (In_dkei * 1000)))
                End If
            End If

        Else
            ' At this point In_kak can only be "180" or "90", since any other angle has already
            ' returned, so CDbl sees only those two texts.
            If CDbl(In_kak) = 180 Then
                Kansu = Val(steelBar_fkl(0))

            ElseIf CDbl(In_kak) = 90 Then
                Kansu = Val(steelBar_fkl(1))
            End If
        End If

        ' The sum is concatenated into text: Kansu 8 with d 4 gives "12d", a form Calc_Bar_Length
        ' accepts as In_Length.
        ret_te = (Kansu + d) & "d"

    End Sub

    ''' <summary>
    ''' Uses the same row lookup, grade cells and bend formulas as Set_Bar_Fuk, but returns only the
    ''' bend part as "nd" with no extra length. The two routines must be changed together to keep
    ''' their bend values equal.
    ''' </summary>
    Public Sub Set_Bar_Fuk_R(ByRef In_ykei As String, ByRef In_dkei As Double, ByRef In_kyoudo As String, ByRef In_kak As String,
                             ByRef ret_Rd As String, ByRef ret_String As String)

        ret_Rd = ""
        ret_String = ""

        Dim d As Double = 0
        Dim FR As Boolean = False
        Dim i As Integer

        For i = 0 To steelBar_fu_gn

            If In_ykei = steelBar_fu(0, i) Then

                If In_kak = "180" Then
                    If In_kyoudo = "SD295A" Or In_kyoudo = "SD295" Then
                        d = Val(steelBar_fu(1, i))
                        FR = True

                    ElseIf In_kyoudo = "SD345" Then
                        d = Val(steelBar_fu(2, i))
                        FR = True

                    ElseIf In_kyoudo = "SD390" Then
                        d = Val(steelBar_fu(3, i))
                        FR = True
                    End If

                    d = RoundUp((((d + 1) * 3.14) / 2))

                ElseIf In_kak = "90" Then
                    If In_kyoudo = "SD295A" Or In_kyoudo = "SD295" Then
                        d = Val(steelBar_fu(4, i))
                        FR = True

                    ElseIf In_kyoudo = "SD345" Then
                        d = Val(steelBar_fu(5, i))
                        FR = True

                    ElseIf In_kyoudo = "SD390" Then
                        d = Val(steelBar_fu(6, i))
                        FR = True

                    ElseIf In_kyoudo = "SD490" Then
                        d = Val(steelBar_fu(7, i))
                        FR = True
                    End If

                    d = RoundUp((((d + 1) * 3.14) / 4))
                End If

                Exit For
            End If

        Next

        If Not FR Then
            ret_String = "ﾌｯｸ長(R)計算ｴﾗｰ：" & In_ykei & " " & "鉄筋強度：" & In_kyoudo & " " & "ﾌｯｸ角度：" & In_kak & "°"
            Exit Sub
        End If

        ' No extra length is added here, unlike Set_Bar_Fuk.
        ret_Rd = d & "d"

    End Sub

    ''' <summary>
    ''' Sets jnt_n from the bar length bar_lll and the diameter bar_dkei. A length of 0 or less
    ''' gives 0. Otherwise diameters from 0.009 to 0.013 give Int(bar_lll / 6), larger ones give
    ''' Int(bar_lll / 7), and diameters below 0.009 give 0.
    ''' </summary>
    Public Sub Calc_Bar_Joint_kasyo(ByRef In_bui As String, ByRef bar_dkei As Double, ByRef bar_lll As Double, ByRef jnt_n As Double)

        jnt_n = 0
        If bar_lll <= 0 Then Exit Sub


        ' The four named cases have empty bodies, so for those parts jnt_n stays 0 instead of
        ' following the length rule.
        Select Case In_bui
            Case "底盤主筋"

            Case "大梁主筋"

            Case "柱主筋"

            Case "床主筋"

            Case Else

                If bar_dkei >= 0.009 And bar_dkei <= 0.013 Then
                    ' Int truncates: 20 / 6 = 3.33 gives 3, and for a thicker bar 20 / 7 = 2.86
                    ' gives 2.
                    jnt_n = Int(bar_lll / 6)

                ElseIf bar_dkei > 0.013 Then
                    jnt_n = Int(bar_lll / 7)
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Counts items laid at pitch In_pit along length In_l. The result is the whole number of
    ''' pitches x plus 1, or plus 2 when the quotient's remainder reaches the first decimal place.
    ''' </summary>
    Public Sub Calc_Pitchi(ByRef In_l As Double, ByRef In_pit As Double, ByRef ret_n As Integer)
        Dim x As Double
        Dim y As Double
        Dim y1 As Double
        Dim y2 As Double

        x = ToRoundDn(In_l / In_pit, 0)
        y = (In_l / In_pit)


        ' Adding 0.0001 lifts a remainder that floating point leaves just under a tenth, such as
        ' 0.0999999, so that y1 × 10 still reaches 1.
        y1 = (y - x) + 0.0001

        y2 = ToRoundDn(y1 * 10, 0)

        ' For 3.1 / 0.2 = 15.5, y1 × 10 is about 5.001, giving x + 2. For 3.01 / 0.2 = 15.05, y1 ×
        ' 10 is about 0.501, and ToRoundDn of it decides the branch.
        If y2 > 0 Then
            x = x + 2
        Else
            '丁度割り切れる場合もここに来る
            x = x + 1
        End If
        ret_n = x
    End Sub

    ''' <summary>
    ''' Resets the default material names and the bolt and plate allowances, then overrides groups
    ''' of them from Steel_zai.dat, where column 0 names the group. Values stay as text;
    ''' Calc_Bolt_Length and Set_Gpl_Data convert them when they use them. Lines with other labels
    ''' are ignored, and a later line with the same label overwrites an earlier one.
    ''' </summary>
    Public Sub Get_Steel_pos_Add()

        Dim Get_file As String

        Get_file = Data_Dir & "\Steel_zai.dat"

        ' Defaults are set before the file check, so every call starts from them even when the
        ' file is missing or lacks a group.
        Steel_kat_zai = "SS400"
        Steel_box_zai = "BCR295"
        Steel_pip_zai = "STK400"
        Steel_kei_zai = "SSC400"
        Steel_pl_zai = "SS400"
        Steel_htb_zai = "S10T"
        Steel_ank_zai = "SNR400B"

        Bolt_jis_M12 = "25"
        Bolt_jis_M16 = "30"
        Bolt_jis_M20 = "35"
        Bolt_jis_M22 = "40"
        Bolt_jis_M24 = "45"

        Bolt_s10t_M12 = "25"
        Bolt_s10t_M16 = "25"
        Bolt_s10t_M20 = "30"
        Bolt_s10t_M22 = "35"
        Bolt_s10t_M24 = "40"

        Bolt_M12 = "25"
        Bolt_M16 = "25"
        Bolt_M20 = "25"
        Bolt_M22 = "25"
        Bolt_M24 = "25"

        Gpl_def_clr = "10"
        Gpl_def_you = "F2"

        ' These are plate edge and pitch defaults per bolt size. Set_Gpl_Data divides them by
        ' 1000, so "40" becomes 0.04.
        Gpl_ret_e_M12 = "40"
        Gpl_ret_e_M16 = "40"
        Gpl_ret_e_M20 = "40"
        Gpl_ret_e_M22 = "40"
        Gpl_ret_e_M24 = "40"

        Gpl_ret_p_M12 = "60"
        Gpl_ret_p_M16 = "60"
        Gpl_ret_p_M20 = "60"
        Gpl_ret_p_M22 = "60"
        Gpl_ret_p_M24 = "60"

        Gpl_dan_e_M12 = "40"
        Gpl_dan_e_M16 = "40"
        Gpl_dan_e_M20 = "40"
        Gpl_dan_e_M22 = "40"
        Gpl_dan_e_M24 = "40"

        Gpl_dan_p_M12 = "60"
        Gpl_dan_p_M16 = "60"
        Gpl_dan_p_M20 = "60"
        Gpl_dan_p_M22 = "60"
        Gpl_dan_p_M24 = "60"

        Bolt_def_mekki = "F8T"

        Dim sbuf As String = ""

        Dim igyo As Short = 0
        Dim gn As Short = 30
        Dim kyo(gn) As Object

        If Len(Dir(Get_file)) > 0 Then
            If FileLen(Get_file) > 0 Then

                FileOpen(1, Get_file, OpenMode.Input)

                Do While Not EOF(1)

                    sbuf = LineInput(1)

                    ReDim kyo(gn)

                    Call Line_Analysis_IO(sbuf, kyo, gn)

                    ' Each label maps its columns in a fixed order. For the bolt group, columns
                    ' 1–5, 6–10 and 11–15 cover M12 to M24 for the three bolt families; the GPL
                    ' group uses columns 1–20 in four blocks of five.
                    Select Case CStr(kyo(0))
                        Case "標準材料"
                            Steel_kat_zai = CStr(kyo(1))
                            Steel_box_zai = CStr(kyo(2))
                            Steel_pip_zai = CStr(kyo(3))
                            Steel_kei_zai = CStr(kyo(4))
                            Steel_pl_zai = CStr(kyo(5))
                            Steel_htb_zai = CStr(kyo(6))
                            Steel_ank_zai = CStr(kyo(7))

                        Case "ボルト余長"
                            Bolt_jis_M12 = CStr(kyo(1))
                            Bolt_jis_M16 = CStr(kyo(2))
                            Bolt_jis_M20 = CStr(kyo(3))
                            Bolt_jis_M22 = CStr(kyo(4))
                            Bolt_jis_M24 = CStr(kyo(5))

                            Bolt_s10t_M12 = CStr(kyo(6))
                            Bolt_s10t_M16 = CStr(kyo(7))
                            Bolt_s10t_M20 = CStr(kyo(8))
                            Bolt_s10t_M22 = CStr(kyo(9))
                            Bolt_s10t_M24 = CStr(kyo(10))

                            Bolt_M12 = CStr(kyo(11))
                            Bolt_M16 = CStr(kyo(12))
                            Bolt_M20 = CStr(kyo(13))
                            Bolt_M22 = CStr(kyo(14))
                            Bolt_M24 = CStr(kyo(15))

                        Case "めっきボルト材質"
                            Bolt_def_mekki = CStr(kyo(1))

                        Case "GPLｸﾘｱﾗﾝｽ"
                            Gpl_def_clr = CStr(kyo(1))

                        Case "GPL溶接"
                            Gpl_def_you = CStr(kyo(1))

                        Case "GPL条件"
                            Gpl_ret_e_M12 = CStr(kyo(1))
                            Gpl_ret_e_M16 = CStr(kyo(2))
                            Gpl_ret_e_M20 = CStr(kyo(3))
                            Gpl_ret_e_M22 = CStr(kyo(4))
                            Gpl_ret_e_M24 = CStr(kyo(5))

                            Gpl_ret_p_M12 = CStr(kyo(6))
                            Gpl_ret_p_M16 = CStr(kyo(7))
                            Gpl_ret_p_M20 = CStr(kyo(8))
                            Gpl_ret_p_M22 = CStr(kyo(9))
                            Gpl_ret_p_M24 = CStr(kyo(10))

                            Gpl_dan_e_M12 = CStr(kyo(11))
                            Gpl_dan_e_M16 = CStr(kyo(12))
                            Gpl_dan_e_M20 = CStr(kyo(13))
                            Gpl_dan_e_M22 = CStr(kyo(14))
                            Gpl_dan_e_M24 = CStr(kyo(15))

                            Gpl_dan_p_M12 = CStr(kyo(16))
                            Gpl_dan_p_M16 = CStr(kyo(17))
                            Gpl_dan_p_M20 = CStr(kyo(18))
                            Gpl_dan_p_M22 = CStr(kyo(19))
                            Gpl_dan_p_M24 = CStr(kyo(20))

                        ' This label is recognised but has no body, so such lines change nothing.
                        Case "標準溶接"
                    End Select
                Loop

                FileClose(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the lists Steel_Zai_nam and Steel_Zai_syu from mas_Steel_Zsyu.dat in Data_Dir, first
    ''' copying the Master_Dir file there when the Data_Dir file is missing or empty. Columns 0 and
    ''' 1 of each line with a non-blank first column fill the two arrays in step, and Steel_Zai_n
    ''' ends as their shared upper bound.
    ''' </summary>
    Sub Get_Steel_Zsyu_Add(ByRef ret_String As String)

        ' Both arrays start with one empty element and a bound of 0. That is what remains when the
        ' master file is missing or the file has no usable line.
        Steel_Zai_n = 0
        ReDim Steel_Zai_nam(Steel_Zai_n)
        ReDim Steel_Zai_syu(Steel_Zai_n)

        Dim c As String
        Dim i, gn As Short

        Dim kyo() As Object

        Dim sbuf As String = ""
        Dim FR As Boolean = False
        Dim Get_master_file As String

        Dim rn As Short
        Dim Get_now_file As String = Data_Dir & "\mas_Steel_Zsyu.dat"

        If Len(Dir(Get_now_file)) > 0 Then

            If FileLen(Get_now_file) > 0 Then
                FR = True

            Else
                '現場ﾏｽﾀｰなし

            End If
        Else
            '現場データなし
        End If

        ret_String = ""

        ' The master file is copied only when no usable Data_Dir file exists; FileCopy overwrites
        ' an empty file at the target path.
        If Not FR Then
            Get_master_file = Master_Dir & "\mas_Steel_Zsyu.dat"

            ' These checks return before any file is opened, so ret_String is the only result.
            If Not Len(Dir(Get_master_file)) > 0 Then
                ret_String = "工種ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                Exit Sub
            End If

            If Not FileLen(Get_master_file) > 0 Then
                ret_String = "工種ﾏｽﾀｰのｻｲｽﾞが 0以下です！"
                Exit Sub
            End If

            FileCopy(Get_master_file, Get_now_file)

        End If

        FileOpen(1, Get_now_file, OpenMode.Input)

        gn = 15
        ReDim kyo(gn)

        sbuf = ""

        Do While Not EOF(1)

            sbuf = LineInput(1)

            ReDim kyo(gn)

            Call Line_Analysis_IO(sbuf, kyo, gn)

            If Len(Trim(CStr(kyo(0)))) > 0 Then
                Steel_Zai_n = Steel_Zai_n + 1

            End If
        Loop

        ' This follows the same count-then-rewind pattern as Get_Bar_pos_Add, but a count of 1
        ' becomes bound 0. Both passes use the same first-column test, so rn stays within the
        ' bound.
        If Steel_Zai_n > 0 Then
            Steel_Zai_n = Steel_Zai_n - 1
            ReDim Steel_Zai_nam(Steel_Zai_n)
            ReDim Steel_Zai_syu(Steel_Zai_n)
            Seek(1, 1)

            rn = 0

            Do While Not EOF(1)

                sbuf = LineInput(1)

                ReDim kyo(gn)

                Call Line_Analysis_IO(sbuf, kyo, gn)

                If Len(Trim(CStr(kyo(0)))) > 0 Then

                    Steel_Zai_nam(rn) = CStr(kyo(0))
                    Steel_Zai_syu(rn) = CStr(kyo(1))
                    rn = rn + 1

                End If
            Loop

        End If

        ' FileClose runs on both paths, including when no line was counted.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Computes a bolt length from the expression in_sik plus an allowance chosen by bolt kind,
    ''' material and size, then rounds to a multiple of 5. A blank input returns at once with a
    ''' message and ret_l unchanged. Without a + in in_sik, ret_l is not touched, and the
    ''' combination message set below stays in ret_string.
    ''' </summary>
    Sub Calc_Bolt_Length(ByRef in_bol As String, ByRef in_kei As String, ByRef in_syu As String, ByRef in_sik As String,
                         ByRef ret_l As Double, ByRef ret_string As String)
        If Not Len(Trim(in_bol)) > 0 Then
            ret_string = "ﾎﾞﾙﾄ種類が空白です"
            Exit Sub
        End If
        If Not Len(Trim(in_kei)) > 0 Then
            ret_string = "ﾎﾞﾙﾄ径が空白です"
            Exit Sub
        End If
        If Not Len(Trim(in_syu)) > 0 Then
            ret_string = "ﾎﾞﾙﾄ材種が空白です"
            Exit Sub
        End If
        If Not Len(Trim(in_sik)) > 0 Then
            ret_string = "ﾎﾞﾙﾄ長さ式が空白です"
            Exit Sub
        End If
        ' The message is set before the lookup, so each Exit Sub in a Case Else returns it.
        ret_string = "ﾎﾞﾙﾄ径と材種の組合せが不正です"
        Dim in_aki As Double = 0

        ' 普通ﾎﾞﾙﾄ is matched on in_bol alone, whatever in_syu holds. Other kinds pick the family
        ' from in_syu, and a material other than F10T, F8T, S10T or S8T leaves the allowance at 0
        ' and carries on.
        If in_bol = "普通ﾎﾞﾙﾄ" Then
            Select Case in_kei
                Case "M12"
                    ' With Option Strict Off, assigning the text allowance to a Double converts
                    ' it, so "25" becomes 25. Text that is not a number raises a conversion error.
                    in_aki = Bolt_M12
                Case "M16"
                    in_aki = Bolt_M16
                Case "M20"
                    in_aki = Bolt_M20
                Case "M22"
                    in_aki = Bolt_M22
                Case "M24"
                    in_aki = Bolt_M24
                Case Else
                    Exit Sub
            End Select
        ElseIf in_syu = "F10T" Or in_syu = "F8T" Then
            Select Case in_kei
                Case "M12"
                    in_aki = Bolt_jis_M12
                Case "M16"
                    in_aki = Bolt_jis_M16
                Case "M20"
                    in_aki = Bolt_jis_M20
                Case "M22"
                    in_aki = Bolt_jis_M22
                Case "M24"
                    in_aki = Bolt_jis_M24
                Case Else
                    Exit Sub
            End Select
        ElseIf in_syu = "S10T" Or in_syu = "S8T" Then
            Select Case in_kei
                Case "M12"
                    in_aki = Bolt_s10t_M12
                Case "M16"
                    in_aki = Bolt_s10t_M16
                Case "M20"
                    in_aki = Bolt_s10t_M20
                Case "M22"
                    in_aki = Bolt_s10t_M22
                Case "M24"
                    in_aki = Bolt_s10t_M24
                Case Else
                    Exit Sub
            End Select
        End If

        If InStr(1, in_sik, "+") <> 0 Then
            ' Calculation_Line is given the expression along with ret_l and ret_string; the
            ' allowance is added only after it returns.
            Call Calculation_Line(in_sik, ret_l, ret_string)

            ret_l += in_aki

            ' Checks whether the sum has a digit after the first decimal place, and passes 2 or 1
            ' to Trim_Keta accordingly.
            If ret_l * 10 - Int(ret_l * 10) > 0 Then
                ret_l = Trim_Keta(ret_l, 2)
            Else
                ret_l = Trim_Keta(ret_l, 1)
            End If

            ' Rounds to the nearest 5 using the remainder above the lower multiple of ten. 87
            ' gives dai 80 and yoko 7, so 85; 88 gives 90; 82.4 gives 80.
            Dim dai As Integer = Int(ret_l / 10) * 10
            Dim yoko As Double
            Dim yotei As Integer

            yoko = ret_l - dai

            If yoko >= 7.5 Then
                ret_l = dai + 10
            ElseIf yoko >= 2.5 Then
                ret_l = dai + 5
            Else
                ret_l = dai
            End If
        End If
    End Sub


    ''' <summary>
    ''' Works out plate width Gpw and height Gph from bolt columns and rows. Clearance, edge and
    ''' pitch values of 0 or below are filled with the Gpl_ defaults for bolt size bk, divided by
    ''' 1000. Only Gpw and Gph are ByRef, so the defaults chosen here stay local.
    ''' </summary>
    Public Sub Set_Gpl_Data(typ As String, bk As String, bn As Integer, ByVal clr As Double, rn As Integer, ByVal re As Double, rp As Double, dn As Integer, de As Double, dp As Double, ByRef Gpw As Double, ByRef Gph As Double)
        '特・突
        'bn・・・梁上面 + 梁中
        'rn・・・列(縦) rp・・・列方向ピッチ
        'dn・・・段(横) dp・・・軸方向ピッチ

        'GPL幅：ｸﾘｱﾗﾝｽ+(列数-1)*ピッチ+溶接*2

        '挟み
        'bk  ・・・ﾎﾞﾙﾄ径
        'bn  ・・・軸ﾎﾞﾙﾄ本数
        'rn・・・GPL幅方向の数=列数

        'GPLｸﾘｱﾗﾝｽがなかったらマスターから取得

        If clr <= 0 Then
            ' Gpl_def_clr is text set by Get_Steel_pos_Add; its default "10" gives 0.01.
            clr = Val(Gpl_def_clr) / 1000
        End If

        ' A positive incoming width gains the clearance. If Gph is 0 or less, the width is
        ' recomputed below anyway, and this sum is discarded.
        If Gpw > 0 Then
            Gpw = Gpw + clr
        End If

        ' A positive incoming height ends the routine, leaving the given sizes apart from the
        ' clearance added to the width.
        If Gph > 0 Then
            Exit Sub
        End If

        ' A bolt size other than M12 to M24 has no default, so a value of 0 or below stays as
        ' passed.
        If re <= 0 Then
            If bk = "M12" Then
                re = Val(Gpl_ret_e_M12) / 1000
            ElseIf bk = "M16" Then
                re = Val(Gpl_ret_e_M16) / 1000
            ElseIf bk = "M20" Then
                re = Val(Gpl_ret_e_M20) / 1000
            ElseIf bk = "M22" Then
                re = Val(Gpl_ret_e_M22) / 1000
            ElseIf bk = "M24" Then
                re = Val(Gpl_ret_e_M24) / 1000
            End If
        End If

        If rp <= 0 Then
            If bk = "M12" Then
                rp = Val(Gpl_ret_p_M12) / 1000
            ElseIf bk = "M16" Then
                rp = Val(Gpl_ret_p_M16) / 1000
            ElseIf bk = "M20" Then
                rp = Val(Gpl_ret_p_M20) / 1000
            ElseIf bk = "M22" Then
                rp = Val(Gpl_ret_p_M22) / 1000
            ElseIf bk = "M24" Then
                rp = Val(Gpl_ret_p_M24) / 1000
            End If
        End If

        If de <= 0 Then
            If bk = "M12" Then
                de = Val(Gpl_dan_e_M12) / 1000
            ElseIf bk = "M16" Then
                de = Val(Gpl_dan_e_M16) / 1000
            ElseIf bk = "M20" Then
                de = Val(Gpl_dan_e_M20) / 1000
            ElseIf bk = "M22" Then
                de = Val(Gpl_dan_e_M22) / 1000
            ElseIf bk = "M24" Then
                de = Val(Gpl_dan_e_M24) / 1000
            End If
        End If

        If dp <= 0 Then
            If bk = "M12" Then
                dp = Val(Gpl_dan_p_M12) / 1000
            ElseIf bk = "M16" Then
                dp = Val(Gpl_dan_p_M16) / 1000
            ElseIf bk = "M20" Then
                dp = Val(Gpl_dan_p_M20) / 1000
            ElseIf bk = "M22" Then
                dp = Val(Gpl_dan_p_M22) / 1000
            ElseIf bk = "M24" Then
                dp = Val(Gpl_dan_p_M24) / 1000
            End If
        End If

        ' When either count is missing, both are reset: a single column (rn = 1) with bn bolts in
        ' the other direction.
        If rn <= 0 Or dn <= 0 Then
            rn = 1
            dn = bn
        End If

        ' With the M20 defaults (clearance 0.01, edge 0.04, pitch 0.06), rn = 2 and dn = 3 give
        ' Gpw = 0.01 + 0.06 + 0.08 = 0.15 and Gph = 0.12 + 0.08 = 0.20.
        Gpw = clr + (rn - 1) * rp + re * 2
        Gph = (dn - 1) * dp + de * 2

        ' When typ contains 挟み, the bolt block is counted on both sides of the clearance, so the
        ' same inputs give 0.01 + 2 × 0.14 = 0.29. InStr's position serves as the condition, so
        ' any non-zero position counts as true.
        If InStr(1, typ, "挟み") Then
            Gpw = clr + 2 * ((rn - 1) * rp + re * 2)
        End If

    End Sub

    ''' <summary>
    ''' Returns inner sizes ret_B and ret_D for a section text by parsing it with Calc_Koz_Section
    ''' and subtracting thicknesses by shape; each result passes through Trim_Keta with 3. A blank
    ''' size returns with nothing changed. A parse message is returned as is, with ret_B and ret_D
    ''' untouched.
    ''' </summary>
    Public Sub Calc_Koz_Internal_Dimensions(ByRef in_siz As String, ByRef ret_B As Double, ByRef ret_D As Double, ByRef ret_string As String)
        Dim in_size As String = Trim(in_siz)
        Dim kigo As String

        If Not Len(Trim(in_size)) > 0 Then
            Exit Sub
        End If
        ret_string = ""
        Dim temp_B As Double = 0, temp_D As Double = 0, t1 As Double = 0, t2 As Double = 0
        Dim in_wari As String = ""

        ' Calc_Koz_Section's h and b parameters are bound to temp_B and temp_D in that order, so
        ' temp_B holds the first number of the size text and temp_D the second.
        Call Calc_Koz_Section(in_size, in_wari, temp_B, temp_D, t1, t2, ret_string)

        If Len(Trim(ret_string)) > 0 Then
            Exit Sub
        End If

        Select Case in_wari
            ' "□-150*100*6" gives ret_B = 0.1 − 0.012 = 0.088 and ret_D = 0.15 − 0.012 = 0.138.
            Case "□-"
                ret_B = Module_Sharing_Function.Trim_Keta(temp_D - t1 * 2, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t1 * 2, 3)
            Case "○-"
                ' Uses the side of a square with the same area as the inner circle. "○-100*4"
                ' gives r = (0.1 − 0.008) / 2 = 0.046 and ret_B = √(0.046² × 3.14) ≈ 0.0815.
                Dim temp_r As Double = (temp_B - t1 * 2) / 2
                ret_B = Module_Sharing_Function.Trim_Keta(Math.Sqrt(temp_r * temp_r * 3.14), 3)
                ret_D = ret_B
            Case "L-"
                ret_B = Module_Sharing_Function.Trim_Keta(temp_D - t1, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t1, 3)
            Case "[-"
                ret_B = Module_Sharing_Function.Trim_Keta(temp_D - t1, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t2 * 2, 3)
            Case "C-"
                ret_B = Module_Sharing_Function.Trim_Keta(temp_D - t2 * 2, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t2 * 2, 3)
            Case "CT-"
                ret_B = Module_Sharing_Function.Trim_Keta((temp_D - t1) / 2, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t2, 3)
            ' "H-300*150*6.5*9" arrives here: ret_B = (0.15 − 0.0065) / 2 = 0.07175 and ret_D =
            ' 0.3 − 0.018 = 0.282, both before Trim_Keta.
            Case Else
                ret_B = Module_Sharing_Function.Trim_Keta((temp_D - t1) / 2, 3)
                ret_D = Module_Sharing_Function.Trim_Keta(temp_B - t2 * 2, 3)
        End Select

    End Sub

    ''' <summary>
    ''' Splits a section text of the form prefix-a*b*c*d into kig (the prefix with its -) and h, b,
    ''' t1 and t2, each taken as the written number divided by 1000 and passed through Trim_Keta
    ''' with 4. The count of * sets the layout: two for L- and □- (t2 = t1), one for ○- (b = h, t2 =
    ''' t1), two or three for [-, and three for any other prefix. FB- and M- are refused, and a
    ''' blank size returns with nothing changed.
    ''' </summary>
    Public Sub Calc_Koz_Section(ByRef in_siz As String, ByRef kig As String, ByRef h As Double, ByRef b As Double, ByRef t1 As Double, ByRef t2 As Double, ByRef ret_string As String)
        Dim in_size As String = Trim(in_siz)
        If Not Len(Trim(in_size)) > 0 Then
            Exit Sub
        End If
        h = 0
        b = 0
        t1 = 0
        t2 = 0
        ' kig keeps the text up to and including the first -. With no -, InStr gives 0, kig
        ' becomes empty, and the check below returns the message.
        kig = Mid(in_size, 1, InStr(1, in_size, "-"))
        Dim temp_s As String = Mid(in_size, InStr(1, in_size, "-") + 1)
        If Len(Trim(kig)) <= 0 Or Len(Trim(temp_s)) <= 0 Then
            ret_string = "<" & in_size & ">断面ｻｲｽﾞの計算において、不適当です"
            Exit Sub
        End If
        Dim i As Short, FC As Short, k_FC As Short

        ' Stars are counted over the whole text, prefix included, before the per-prefix rule
        ' narrows the allowed count.
        For i = 1 To Len(in_size)
            If Mid(in_size, i, 1) = "*" Then FC = FC + 1
        Next

        If FC < 1 Or FC > 4 Then
            ret_string = "<" & in_size & ">*の数が不適当です"
            Exit Sub
        End If
        Dim tmp_s As String = ""

        Dim s1 As String = ""

        k_FC = 0

        Select Case kig
            Case "FB-", "M-"
                ret_string = "<" & kig & ">断面ｻｲｽﾞの計算において、不適当です"
                Exit Sub
            Case "L-", "□-"
                If FC <> 2 Then
                    ret_string = "<" & in_size & ">*の数が不適当です"
                    Exit Sub
                End If


                ' Each field ends at a * or at the last character. The last character is appended
                ' only in the final-field branch, so the closing number is read in full:
                ' "L-65*65*6" gives h = 65, b = 65 and t1 = t2 = 6.
                For i = 1 To Len(temp_s)
                    s1 = Mid(temp_s, i, 1)

                    If s1 = "*" Or i = Len(temp_s) Then

                        If k_FC = 0 Then
                            h = Val(tmp_s)
                            k_FC = k_FC + 1
                            tmp_s = ""
                        ElseIf k_FC = 1 Then
                            b = Val(tmp_s)
                            k_FC = k_FC + 1
                            tmp_s = ""
                        Else
                            If i = Len(temp_s) Then
                                tmp_s = tmp_s & s1
                                t1 = Val(tmp_s)
                                t2 = t1
                            End If
                        End If
                    Else
                        tmp_s = tmp_s & s1
                    End If

                Next
            ' One star means diameter then thickness: "○-100*4" gives h = b = 100 and t1 = t2 = 4.
            Case "○-"
                If FC <> 1 Then
                    ret_string = "<" & in_size & ">*の数が不適当です"
                    Exit Sub
                End If


                For i = 1 To Len(temp_s)
                    s1 = Mid(temp_s, i, 1)

                    If s1 = "*" Or i = Len(temp_s) Then

                        If k_FC = 0 Then
                            h = Val(tmp_s)
                            k_FC = k_FC + 1
                            tmp_s = ""
                            b = h
                        Else
                            If i = Len(temp_s) Then
                                tmp_s = tmp_s & s1
                                t1 = Val(tmp_s)
                                t2 = t1
                            End If
                        End If
                    Else
                        tmp_s = tmp_s & s1
                    End If

                Next
            Case Else
                ' [- with two stars is parsed like L-, with t2 = t1. With three stars it falls to
                ' the four-number branch below.
                If kig = "[-" And FC = 2 Then
                    For i = 1 To Len(temp_s)
                        s1 = Mid(temp_s, i, 1)

                        If s1 = "*" Or i = Len(temp_s) Then

                            If k_FC = 0 Then
                                h = Val(tmp_s)
                                k_FC = k_FC + 1
                                tmp_s = ""
                            ElseIf k_FC = 1 Then
                                b = Val(tmp_s)
                                k_FC = k_FC + 1
                                tmp_s = ""
                            Else
                                If i = Len(temp_s) Then
                                    tmp_s = tmp_s & s1
                                    t1 = Val(tmp_s)
                                    k_FC = k_FC + 1
                                    tmp_s = ""
                                    t2 = t1
                                End If
                            End If
                        Else
                            tmp_s = tmp_s & s1
                        End If

                    Next
                Else
                    ' Other prefixes need three stars: "H-300*150*6.5*9" gives h = 300, b = 150,
                    ' t1 = 6.5 and t2 = 9, the last read when i reaches the final character.
                    If FC <> 3 Then
                        ret_string = "<" & in_size & ">*の数が不適当です"
                        Exit Sub
                    End If


                    For i = 1 To Len(temp_s)
                        s1 = Mid(temp_s, i, 1)

                        If s1 = "*" Or i = Len(temp_s) Then

                            If k_FC = 0 Then
                                h = Val(tmp_s)
                                k_FC = k_FC + 1
                                tmp_s = ""
                            ElseIf k_FC = 1 Then
                                b = Val(tmp_s)
                                k_FC = k_FC + 1
                                tmp_s = ""
                            ElseIf k_FC = 2 Then
                                t1 = Val(tmp_s)
                                k_FC = k_FC + 1
                                tmp_s = ""
                            Else
                                If i = Len(temp_s) Then
                                    tmp_s = tmp_s & s1
                                    t2 = Val(tmp_s)
                                End If
                            End If
                        Else
                            tmp_s = tmp_s & s1
                        End If
                    Next
                End If
        End Select

        ' Written sizes are taken as thousandths of the returned unit: 300 becomes 0.3 and 6.5
        ' becomes 0.0065.
        h = Trim_Keta(h / 1000, 4)
        b = Trim_Keta(b / 1000, 4)
        t1 = Trim_Keta(t1 / 1000, 4)
        t2 = Trim_Keta(t2 / 1000, 4)
    End Sub

End Module
