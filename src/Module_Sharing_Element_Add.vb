' Holds the program-wide state that other code reads: folders, user and session flags, building
' summary text, and the axis lists with their spans per direction. It also loads that state from
' data files under Data_Dir and Master_Dir. Get_Span fills the z, x and y axis arrays and their
' totals, and Get_Con_Pos_Add calls it first so that Vol_nz can size the per-level concrete array.
' Other routines split steel section codes, compute the corners of a rotated band for drawing, and
' lock or unlock the main form's menus. File I/O uses the fixed file numbers 1 and 101, so callers
' must not hold those numbers open.
Imports Es_Pro_2017.Module_Sharing_Element_Add
Imports Es_Pro_2017.Module_Sharing_Addition

Module Module_Sharing_Element_Add
    Public Prog_Dir As String
    Public Work_Dir As String
    Public Data_Dir As String
    Public Prog_mode As String
    Public Super_user As Boolean
    Public Run_mode As String
    Public User_nam, User_cod As String
    Public rmToday As Date
    Public mePc_nam As String
    Public Pc_max As Integer = 100
    ''' <summary>
    ''' The array is sized once, at module start, from the initial Pc_max of 100, which gives
    ''' indices 0 to 100; changing Pc_max later does not resize it.
    ''' </summary>
    Public have_Pc_name(Pc_max) As String
    Public screen_Input As Boolean
    Public screen_Output As Boolean
    Public screen_BuildDB As Boolean
    Public koteihensuu_Area As Boolean
    '建物概要
    Public Data_nam_path As String = "Buk_nam.dat"
    Public Data_Nam As String
    Public Data_Presentation As String
    Public Data_Customer As String
    Public Buk_jyusyo As String
    Public Buk_youto As String
    Public Buk_kouzou As String
    Public Buk_kenci As String
    Public Buk_nobe As String
    Public Buk_xspn As String
    Public Buk_yspn As String
    Public Buk_zspn As String
    Public Form_Calc_Addition_no As Integer
    '軸リスト
    Public Vol_nz As Short
    Public Vol_nx As Short
    Public Vol_ny As Short
    Public Vol_spn_kx() As Double
    Public Vol_spn_ky() As Double
    Public Vol_spn_z() As Double
    Public Vol_spn_x() As Double
    Public Vol_spn_y() As Double
    Public Vol_nam_z() As String
    Public Vol_nam_x() As String
    Public Vol_nam_y() As String
    Public Vol_Rot As Double
    Public Vol_G_x As Double
    Public Vol_G_y As Double
    Public SGL_nam As String
    Public SGL_lvl As Double
    Public Con_Fc_z() As String
    Public Con_Zai() As String
    Public Con_Zai_n As Integer
    Public textEditer As String
    Public Master_Dir As String
    Public Common_Dir As String
    ''' <summary>
    ''' Only vol_l_sd_path is used in this module, joined to Data_Dir for the level file name.
    ''' </summary>
    Public vol_z_sd_path As String = "vol_z_sd.dat"
    Public vol_x_sd_path As String = "vol_x_sd.dat"
    Public vol_y_sd_path As String = "vol_y_sd.dat"
    Public vol_g_sd_path As String = "vol_g_sd.dat"
    Public vol_l_sd_path As String = "vol_l_sd.dat"
    Public vol_z_sp_path As String = "vol_z_sp.dat"
    Public vol_x_sp_path As String = "vol_x_sp.dat"
    Public vol_y_sp_path As String = "vol_y_sp.dat"
    Public Ele_max As Integer = 500
    Public Ele_n As Integer = 10
    ''' <summary>
    ''' Get_Span splits each ground-level line at the first occurrence of this delimiter into a key
    ''' and a value.
    ''' </summary>
    Public Ele_k As String = "|"
    ''' <summary>
    ''' Splits a section string into the code up to and including the first hyphen and the dimension
    ''' fields after it, separated by "*" or "X". For example, "H-300x150*6.5*9" gives cod "H-" and
    ''' p(0..3) = "300", "150", "6.5", "9". If there is no hyphen, cod and every p stay empty.
    ''' </summary>
    Sub Get_Steel_Element(ByRef in_Data As String, ByRef cod As String, ByRef p() As String)
        Dim j, n As Short
        Dim buf As String
        Dim ch As String
        Dim imj As Short
        Dim p_j As Short
        ' The array is cleared over indices 0 to 6, so the caller must pass an array whose upper
        ' bound is at least 6.
        For j = 0 To 6
            p(j) = ""
        Next

        cod = ""
        imj = InStr(1, in_Data, "-")
        If imj <= 0 Then Exit Sub
        cod = Mid(in_Data, 1, imj)
        n = in_Data.Length
        If n <= 0 Then Exit Sub
        ' Fields are copied from the uppercased text, so letters in dimensions come out in
        ' uppercase while cod keeps the original case.
        buf = StrConv(in_Data, VbStrConv.Uppercase)
        p_j = 0
        For j = imj + 1 To n
            ch = Mid(buf, j, 1)
            If ch = "*" Or ch = "x" Or ch = "X" Then
                p_j = p_j + 1
            Else
                p(p_j) = p(p_j) + ch
            End If
        Next j

    End Sub
    ''' <summary>
    ''' Reads Buk_Gaiyou.dat and assigns the second field of each tagged line by position. The
    ''' "建物概要" lines fill Data_Nam, Buk_jyusyo, Buk_youto, Buk_kouzou, Data_Presentation and
    ''' Data_Customer, and the "建物規模" lines fill Buk_kenci, Buk_nobe and then the x, y and z span
    ''' texts. If the file is missing or empty, the globals keep their previous values.
    ''' </summary>
    Sub Get_Buk_Gaiyou()
        Dim Path, buf As String
        Dim p_max As Short
        Dim p() As Object
        p_max = 10
        ReDim p(p_max)
        buf = ""
        Path = Data_Dir + "\Buk_Gaiyou.dat"
        If Len(Dir(Path, FileAttribute.Normal)) > 0 Then
            If FileLen(Path) > 0 Then
                FileOpen(1, Path, OpenMode.Input)
                ' One counter serves both tags. After exactly six "建物概要" lines it returns to 0 for
                ' the "建物規模" group; with only four, the first "建物規模" line would land at index 4
                ' and go to Buk_zspn.
                Dim j As Integer = 0
                Do While Not EOF(1)
                    buf = LineInput(1)
                    ' Re-creating p for each line stops fields from the previous line from
                    ' carrying over when a line has fewer fields.
                    ReDim p(p_max)
                    Call Line_Analysis_IO(buf, p, p_max)
                    Select Case CStr(p(0))
                        Case "建物概要"
                            If j = 0 Then
                                Data_Nam = p(1)
                                j = j + 1
                            ElseIf j = 1 Then
                                Buk_jyusyo = p(1)
                                j = j + 1
                            ElseIf j = 2 Then
                                Buk_youto = p(1)
                                j = j + 1
                            ElseIf j = 3 Then
                                Buk_kouzou = p(1)
                                j = j + 1
                            ElseIf j = 4 Then
                                Data_Presentation = p(1)
                                j = j + 1
                            ElseIf j = 5 Then
                                Data_Customer = p(1)
                                j = 0
                            End If
                        Case "建物規模"
                            If j = 0 Then
                                Buk_kenci = p(1)
                                j = j + 1
                            ElseIf j = 1 Then
                                Buk_nobe = p(1)
                                j = j + 1
                            ElseIf j = 2 Then
                                Buk_xspn = p(1)
                                j = j + 1
                            ElseIf j = 3 Then
                                Buk_yspn = p(1)
                                j = j + 1
                            ElseIf j = 4 Then
                                Buk_zspn = p(1)
                                j = 0
                            End If
                    End Select
                Loop
                FileClose(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Paths are chosen only when Prog_mode is "CA", and In_mode is not read. Each axis file is
    ''' read twice: the first pass counts non-blank lines to size the arrays, and the second fills
    ''' them after a rewind.
    ''' </summary>
    Sub Get_Span(ByRef In_mode As String)
        Dim nam_z, nam_x, nam_y, nam_gr, nam_lvl As String
        Dim path, buf As String
        Dim n As Short
        Dim p_max As Short
        Dim p() As Object
        nam_z = ""
        nam_x = ""
        nam_y = ""
        nam_gr = ""
        nam_lvl = ""
        n = 0
        p_max = 10
        ReDim p(p_max)
        ' These defaults remain when a file is absent: each array has upper bound 1, which gives
        ' two elements with zero spans.
        Vol_nz = 1
        ReDim Vol_spn_z(Vol_nz)
        ReDim Vol_nam_z(Vol_nz)
        Vol_nx = 1
        ReDim Vol_spn_kx(Vol_nx)
        ReDim Vol_spn_x(Vol_nx)
        ReDim Vol_nam_x(Vol_nx)
        ReDim Ryo_max_x(Vol_nx)
        ReDim Ryo_min_x(Vol_nx)
        ReDim Frm_max_x(Vol_nx)
        ReDim Frm_min_x(Vol_nx)
        Vol_ny = 1
        ReDim Vol_spn_ky(Vol_ny)
        ReDim Vol_spn_y(Vol_ny)
        ReDim Vol_nam_y(Vol_ny)
        ReDim Ryo_max_y(Vol_ny)
        ReDim Ryo_min_y(Vol_ny)
        ReDim Frm_max_y(Vol_ny)
        ReDim Frm_min_y(Vol_ny)
        ' The minimum and maximum values for both directions start at the same 10000.
        min_Ryo_x = 10000
        max_Ryo_x = 10000

        min_Ryo_y = 10000
        max_Ryo_y = 10000
        Span_sum_z = 0
        Span_sum_x = 0
        Span_sum_y = 0
        Select Case Prog_mode
            Case "CA"
                nam_z = Data_Dir + "\rc_vol_z.dat"
                nam_x = Data_Dir + "\rc_vol_x.dat"
                nam_y = Data_Dir + "\rc_vol_y.dat"
                nam_gr = Data_Dir + "\rc_vol_gl.dat"
                nam_lvl = Data_Dir + "\" + vol_l_sd_path
        End Select

        buf = ""
        path = nam_z
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then
            If FileLen(path) > 0 Then
                FileOpen(1, path, OpenMode.Input)
                n = 0
                Do While Not EOF(1)
                    buf = Trim(LineInput(1))
                    If buf.Length > 0 Then
                        n = n + 1
                    End If
                Loop
                If (n > 0) Then
                    Vol_nz = n - 1
                    ReDim Vol_spn_z(Vol_nz)
                    ReDim Vol_nam_z(Vol_nz)
                    ' Seek to byte 1 rewinds the file. Blank lines are skipped in both passes, so
                    ' n never exceeds the bound set from the count.
                    Seek(1, 1)
                    n = 0
                    Do While Not EOF(1)
                        buf = Trim(LineInput(1))
                        If buf.Length > 0 Then
                            ReDim p(p_max)
                            Call Line_Analysis_IO(buf, p, p_max)
                            ' For the z file, the span is taken from field 2 and the name from
                            ' field 0. The x and y files below take their span from field 1.
                            Vol_spn_z(n) = Val(p(2))
                            Vol_nam_z(n) = p(0)
                            Span_sum_z = Span_sum_z + Vol_spn_z(n)
                            n = n + 1
                        End If
                    Loop
                End If
                FileClose(1)
            End If
        End If
        path = nam_x
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then
            If FileLen(path) > 0 Then
                FileOpen(1, path, OpenMode.Input)
                n = 0
                Do While Not EOF(1)
                    buf = Trim(LineInput(1))
                    If buf.Length > 0 Then
                        n = n + 1
                    End If
                Loop
                If (n > 0) Then
                    Vol_nx = n - 1
                    ReDim Vol_spn_x(Vol_nx)
                    ReDim Vol_spn_kx(Vol_nx)
                    ReDim Vol_nam_x(Vol_nx)
                    ReDim Ryo_max_x(Vol_nx)
                    ReDim Ryo_min_x(Vol_nx)
                    ReDim Frm_max_x(Vol_nx)
                    ReDim Frm_min_x(Vol_nx)

                    Seek(1, 1)
                    n = 0
                    Do While Not EOF(1)
                        buf = Trim(LineInput(1))
                        If buf.Length > 0 Then
                            ReDim p(p_max)
                            Call Line_Analysis_IO(buf, p, p_max)
                            ' Both span arrays get the same value here, and each axis's Frm limits
                            ' start at 100.
                            Vol_spn_kx(n) = Val(p(1))
                            Vol_spn_x(n) = Val(p(1))
                            Vol_nam_x(n) = p(0)
                            Frm_max_x(n) = 100
                            Frm_min_x(n) = 100
                            Span_sum_x = Span_sum_x + Val(Vol_spn_x(n))
                            n = n + 1
                        End If

                    Loop
                End If
                FileClose(1)
            End If
        End If

        path = nam_y
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then
            If FileLen(path) > 0 Then
                FileOpen(1, path, OpenMode.Input)
                n = 0
                Do While Not EOF(1)
                    buf = Trim(LineInput(1))
                    If buf.Length > 0 Then
                        n = n + 1
                    End If
                Loop
                If (n > 0) Then
                    Vol_ny = n - 1
                    ReDim Vol_spn_y(Vol_ny)
                    ReDim Vol_spn_ky(Vol_ny)
                    ReDim Vol_nam_y(Vol_ny)
                    ReDim Ryo_max_y(Vol_ny)
                    ReDim Ryo_min_y(Vol_ny)
                    ReDim Frm_max_y(Vol_ny)
                    ReDim Frm_min_y(Vol_ny)

                    Seek(1, 1)
                    n = 0
                    Do While Not EOF(1)
                        buf = Trim(LineInput(1))
                        If buf.Length > 0 Then
                            ReDim p(p_max)
                            Call Line_Analysis_IO(buf, p, p_max)
                            Vol_spn_ky(n) = Val(p(1))
                            Vol_spn_y(n) = Val(p(1))
                            Vol_nam_y(n) = p(0)
                            Frm_max_y(n) = 100
                            Frm_min_y(n) = 100
                            Span_sum_y = Span_sum_y + Val(Vol_spn_y(n))
                            n = n + 1
                        End If

                    Loop
                End If
                FileClose(1)
            End If
        End If
        Vol_Rot = 0
        Vol_G_x = 0
        Vol_G_y = 0
        ' The ground level name defaults to the first z level; it is Nothing if the z file was
        ' absent or empty. The GL file may override it.
        SGL_nam = Vol_nam_z(0)
        SGL_lvl = 0
        path = nam_gr
        If Len(Dir(path, FileAttribute.Normal)) > 0 Then
            If FileLen(path) > 0 Then
                FileOpen(1, path, OpenMode.Input)
                ' Finally closes file number 1 even if a line throws while it is being read.
                Try
                Do While Not EOF(1)
                    buf = LineInput(1)
                    ' The key is the text before the first delimiter. With no delimiter InStr
                    ' returns 0, Math.Max turns the length -1 into 0, the key becomes "", and no
                    ' case matches. For example, "設計GLﾚﾍﾞﾙ|-300" sets SGL_lvl to -300.
                    Select Case Mid(buf, 1, Math.Max(InStr(1, buf, Ele_k) - 1, 0))
                        Case "対象GL層名"
                            SGL_nam = Mid(buf, InStr(1, buf, Ele_k) + 1)
                        Case "設計GLﾚﾍﾞﾙ"
                            SGL_lvl = Val(Mid(buf, InStr(1, buf, Ele_k) + 1))
                    End Select
                Loop
                Finally
                FileClose(1)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each line of Concrete_pos.dat gives an inclusive level range in fields 1 and 2 and a value
    ''' in field 3, which is written to every level in that range; for example, 2, 4 and "Fc24" set
    ''' Con_Fc_z(2) through Con_Fc_z(4). It then loads field 0 of every line of mas_Con_Zai.dat into
    ''' Con_Zai.
    ''' </summary>
    Sub Get_Con_Pos_Add()
        Dim Path, buf As String
        Dim p_max As Short
        Dim p() As Object
        Dim j1, j2 As Integer
        Dim j3 As Integer
        p_max = 10
        ReDim p(p_max)

        buf = ""
        Path = Data_Dir + "\Concrete_pos.dat"
        If Len(Dir(Path, FileAttribute.Normal)) > 0 Then
            If FileLen(Path) > 0 Then
                FileOpen(101, Path, OpenMode.Input)
                ' Get_Span runs while file number 101 is still open; it uses number 1, so the two
                ' numbers must stay different. The call resets every axis array and total.
                Call Get_Span("SP")
                If Vol_nz < 0 Then Vol_nz = 0
                ReDim Con_Fc_z(Vol_nz)
                Do While Not EOF(101)
                    buf = LineInput(101)
                    ReDim p(p_max)
                    Call Line_Analysis_IO(buf, p, p_max)
                    j1 = Val(p(1))
                    j2 = Val(p(2))
                    ' A range with either end above Vol_nz is skipped entirely. When j1 is greater
                    ' than j2, the loop writes nothing.
                    If j1 <= Vol_nz And j2 <= Vol_nz Then
                        For j3 = j1 To j2
                            Con_Fc_z(j3) = p(3)
                        Next
                    End If
                Loop
                FileClose(101)
            End If
        End If
        Con_Zai_n = 0
        ReDim Con_Zai(Con_Zai_n)
        Path = Master_Dir + "\mas_Con_Zai.dat"
        If Len(Dir(Path, FileAttribute.Normal)) > 0 Then
            If FileLen(Path) > 0 Then
                FileOpen(101, Path, OpenMode.Input)
                Do While Not EOF(101)
                    buf = LineInput(101)
                    Con_Zai_n = Con_Zai_n + 1
                Loop
                ' Unlike Get_Span, this count includes blank lines, so every line takes a slot and
                ' Con_Zai_n ends as the highest index.
                If Con_Zai_n > 0 Then Con_Zai_n = Con_Zai_n - 1
                ReDim Con_Zai(Con_Zai_n)
                Seek(101, 1)
                Dim j As Short
                j = 0
                Do While Not EOF(101)
                    buf = LineInput(101)
                    ReDim p(p_max)
                    Call Line_Analysis_IO(buf, p, p_max)
                    Con_Zai(j) = p(0)
                    j = j + 1
                Loop
                FileClose(101)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns in p the four corners of a band of width In_ww that starts at (In_sx, In_sy) and
    ''' runs the length of (In_lx, In_ly). A local rectangle from x = 0 to the length and y =
    ''' ±In_ww/2 is rotated by rot and then shifted. Corners go into Integer Point fields, so the
    ''' coordinates are converted to Integer.
    ''' </summary>
    Sub Rotation_Rectangle(ByRef In_sx As Integer, ByRef In_sy As Integer, ByRef In_lx As Integer, ByRef In_ly As Integer, ByRef In_ww As Integer, ByRef p() As System.Drawing.Point, ByRef rot As Double)
        Dim rt, pi As Double
        ' 573/10 ≈ 57.3 degrees per radian, and 0.01 * ... * 100 leaves the ratio unchanged. For
        ' lx = ly = 100, rot = 57.3 × 0.7854 ≈ 45.0. For lx = 0 and ly > 0 the ratio is +Infinity
        ' and rot ≈ 90.0. Only the ratio counts, so (−100, −100) also gives 45.
        rot = 573 * Math.Atan(0.01 * (In_ly / In_lx) * 100) / 10
        pi = 3.141593
        rt = rot * pi / 180
        Dim kei As Double
        kei = Math.Sqrt(Math.Pow(In_lx, 2) + Math.Pow(In_ly, 2))
        Dim p1x(3), p1y(3) As Double
        p1x(0) = 0
        p1x(1) = kei
        p1x(3) = 0
        p1x(2) = p1x(1)
        p1y(0) = -In_ww / 2
        p1y(1) = p1y(0)
        p1y(3) = In_ww / 2
        p1y(2) = p1y(3)

        Dim ss, cc As Double
        ss = Math.Sin(rt)
        cc = Math.Cos(rt)
        Dim x0, y0 As Double
        Dim j As Short
        For j = 0 To 3
            x0 = p1x(j)
            y0 = p1y(j)
            p(j).X = x0 * cc - y0 * ss + In_sx
            p(j).Y = x0 * ss + y0 * cc + In_sy
        Next
    End Sub
    Sub Rotation_Rectangle2(ByRef In_sx As Integer, ByRef In_sy As Integer, ByRef In_lx As Integer, ByRef In_ly As Integer, ByRef In_ww As Integer, ByRef p() As System.Drawing.Point, ByRef rot As Double)
        Dim rt, pi As Double
        rot = 573 * Math.Atan(0.01 * (In_ly / In_lx) * 100) / 10
        ' Negative angles are remapped: for example, rot = −30 becomes −(180 − 30) = −150 before
        ' the radian conversion; non-negative angles are used as in Rotation_Rectangle.
        If rot < 0 Then
            rot = (180 + rot) * -1
        End If
        pi = 3.141593
        rt = rot * pi / 180
        Dim kei As Double
        kei = Math.Sqrt(Math.Pow(In_lx, 2) + Math.Pow(In_ly, 2))
        Dim p1x(3), p1y(3) As Double
        p1x(0) = 0
        p1x(1) = kei
        p1x(3) = 0
        p1x(2) = p1x(1)
        p1y(0) = -In_ww / 2
        p1y(1) = p1y(0)
        p1y(3) = In_ww / 2
        p1y(2) = p1y(3)

        Dim ss, cc As Double
        ss = Math.Sin(rt)
        cc = Math.Cos(rt)
        Dim x0, y0 As Double
        Dim j As Short
        For j = 0 To 3
            x0 = p1x(j)
            y0 = p1y(j)
            p(j).X = x0 * cc - y0 * ss + In_sx
            p(j).Y = x0 * ss + y0 * cc + In_sy
        Next
    End Sub

    ''' <summary>
    ''' Disables the main form's tab control and the listed menu items. Menu_Rock_Off re-enables
    ''' them, so the two should be called as a pair around work that must not be interrupted.
    ''' </summary>
    Sub Menu_Rock_On()
        Form_Es_Pro_2017.TabControl1.Enabled = False
        Form_Es_Pro_2017.ToolStripMenuItem13.Enabled = False
        Form_Es_Pro_2017.ToolStripMenuItem5.Enabled = False
        Form_Es_Pro_2017.ToolStripMenuItem14.Enabled = False
        Form_Es_Pro_2017.ToolStripMenuItem4.Enabled = False
        Form_Es_Pro_2017.ToolStripMenuItem24.Enabled = False

        Form_Es_Pro_2017.建物DBToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.RC積算ToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.鉄骨積算ToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.演算処理ToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.チェックシートToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.ユーティリィToolStripMenuItem.Enabled = False
        Form_Es_Pro_2017.管理者ﾒﾆｭｰToolStripMenuItem.Enabled = False
    End Sub
    Sub Menu_Rock_Off()
        Form_Es_Pro_2017.TabControl1.Enabled = True
        Form_Es_Pro_2017.ToolStripMenuItem13.Enabled = True
        Form_Es_Pro_2017.ToolStripMenuItem5.Enabled = True
        ' This item and the building DB item come back only when Function_Restriction equals "All
        ' Ok", and the administrator menu only when Super_user is set, not unconditionally.
        Form_Es_Pro_2017.ToolStripMenuItem14.Enabled = (Function_Restriction = "All Ok")
        Form_Es_Pro_2017.ToolStripMenuItem4.Enabled = True
        Form_Es_Pro_2017.ToolStripMenuItem24.Enabled = True
        Form_Es_Pro_2017.建物DBToolStripMenuItem.Enabled = (Function_Restriction = "All Ok")
        Form_Es_Pro_2017.RC積算ToolStripMenuItem.Enabled = True
        Form_Es_Pro_2017.鉄骨積算ToolStripMenuItem.Enabled = True
        Form_Es_Pro_2017.演算処理ToolStripMenuItem.Enabled = True
        Form_Es_Pro_2017.チェックシートToolStripMenuItem.Enabled = True
        Form_Es_Pro_2017.ユーティリィToolStripMenuItem.Enabled = True
        Form_Es_Pro_2017.管理者ﾒﾆｭｰToolStripMenuItem.Enabled = Super_user
    End Sub
    ''' <summary>
    ''' Opening the file for Output replaces its contents with the single line Fnam. The Temp folder
    ''' must already exist under Data_Dir, and file number 1 must not be open elsewhere at the time.
    ''' </summary>
    Sub Menu_Rock_File(ByVal Fnam As String)
        Dim path As String
        path = Data_Dir + "\Temp\Menu_Rock_File.tmp"
        FileOpen(1, path, OpenMode.Output)
        PrintLine(1, Fnam)
        FileClose(1)
    End Sub

End Module
