Imports Es_Pro_2017.My

' 建物DB (J32-J34): a 2x2 grid of two storeys, a column list and a beam list.
Public Class BuildingDbTests
    Private Shared Function Project() As TestFolder
        Dim t As New TestFolder("物件")
        ' Data_Dir is the shared folder that the loaders, forms and calculations below read from.
        ' Setting it here sends all of them to this test's folder, so every test except the
        ' sample-grid one begins by calling Project.
        Data_Dir = t.InWork("物件")
        Directory.CreateDirectory(Path.Combine(Data_Dir, "Temp"))
        ' Each grid line holds the span to the next line. X1 is 6000 and X2 is 0, so X1 sits at 0
        ' and X2 at 6000, as J32 reads back.
        File.WriteAllLines(Path.Combine(Data_Dir, "rc_vol_x.dat"), {"X1|6000", "X2|0"})
        File.WriteAllLines(Path.Combine(Data_Dir, "rc_vol_y.dat"), {"Y1|5000", "Y2|0"})
        ' Both storeys are 3500 high, so 1FL columns run from 0 to 3500 and the 2FL beam sits at
        ' 3500.
        File.WriteAllLines(Path.Combine(Data_Dir, "rc_vol_z.dat"), {"1FL||3500|", "2FL||3500|"})
        ' Two column types, C1 and C2, are defined so that replacing one with the other shows up
        ' as a change of code.
        File.WriteAllLines(Path.Combine(Data_Dir, "Col_Ele_Lst.dat"), {"1C1|部材符号|1|C1", "1C1|柱種別||RC|柱", "1C1|RC柱幅|600|600", "1C1|RC柱背|600|600",
                                                                    "1C2|部材符号|1|C2", "1C2|柱種別||RC|柱", "1C2|RC柱幅|700|700", "1C2|RC柱背|700|700"})
        File.WriteAllLines(Path.Combine(Data_Dir, "Gir_Ele_Lst.dat"), {"2G1|部材符号|2|G1", "2G1|梁種別||RC|", "2G1|RC梁幅|400|400|400", "2G1|RC梁背|700|700|700"})
        Return t
    End Function

    ''' <summary>Places 1C1 at X1/Y1 and X2/Y1 on 1FL and 2G1 between them on 2FL, then saves.</summary>
    Private Shared Sub Place()
        ' Dialogs.Start comes before the form is shown, so messages the form raises can later be
        ' checked with Dialogs.Saw.
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_DB_Position
        f.Show()
        Application.DoEvents()
        ' Storey index 0 with kind index 0 places columns on storey 1, which is read back as kai
        ' "1".
        f.ComboBox_Kai.SelectedIndex = 0
        f.ComboBox_Bui.SelectedIndex = 0
        f.ComboBox_Fug.SelectedItem = "1C1"
        f.DataGridView1.ClearSelection()
        ' Column index is the X line and row index is the Y line. Cells (0,0) and (1,0) are X1/Y1
        ' and X2/Y1, read back at ix 0 and 6000.
        f.DataGridView1(0, 0).Selected = True
        f.DataGridView1(1, 0).Selected = True
        f.Button1.PerformClick()
        ' Storey index 1 with kind index 1 switches to beams. The same two crossings then give
        ' 2G1, the only listed beam, its ends at X 0 and 6000.
        f.ComboBox_Kai.SelectedIndex = 1
        f.ComboBox_Bui.SelectedIndex = 1
        f.DataGridView1.ClearSelection()
        f.DataGridView1(0, 0).Selected = True
        f.DataGridView1(1, 0).Selected = True
        f.Button1.PerformClick()
        ' Button4 saves the placements. DoEvents lets pending messages run before the files are
        ' read back.
        f.Button4.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Sub Reload()
        ' The grid and storeys are loaded before the position data whose coordinates J32 checks.
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        Get_Db_Position_Data()
    End Sub

    <Fact>
    Public Sub J32_Placed_columns_and_beam_are_saved_on_the_grid()
        Dim t = Project()
        Place()
        Reload()
        ' Eight grid lines come from 2 X lines × 2 Y lines × 2 storeys.
        Assert.Equal(8, File.ReadAllLines(Path.Combine(Data_Dir, "Grd_Pos_DB.dat")).Length)
        ' The first column, C1 at X1/Y1, spans from 0 up to the 3500 storey height.
        Assert.Equal({"1", "C1", "0", "0", "0", "3500"}, {Col_Pos_Db(0).kai, Col_Pos_Db(0).fug, CStr(Col_Pos_Db(0).ix), CStr(Col_Pos_Db(0).iy), CStr(Col_Pos_Db(0).iz), CStr(Col_Pos_Db(0).jz)})
        Assert.Equal(6000.0, Col_Pos_Db(1).ix)
        ' koz takes RC from the 柱種別 row of the column list.
        Assert.Equal("RC", Col_Pos_Db(1).koz)
        Assert.Equal({"2", "G1"}, {Gir_Pos_Db(0).kai, Gir_Pos_Db(0).fug})
        ' The beam's two ends are at X 0 and 6000, both at height 3500, the top of the first
        ' storey.
        Assert.Equal({0.0, 6000.0, 3500.0, 3500.0}, {Gir_Pos_Db(0).ix, Gir_Pos_Db(0).jx, Gir_Pos_Db(0).iz, Gir_Pos_Db(0).jz})
    End Sub

    <Fact>
    Public Sub J32_A_beam_needs_two_crossings_and_a_column_on_a_taken_crossing_replaces_it()
        Dim t = Project()
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_DB_Position
        f.Show()
        Application.DoEvents()
        f.DataGridView1.ClearSelection()
        ' Only one crossing is selected. With the beam kind chosen, Button1 shows the 2つの通り芯交点
        ' message and places nothing.
        f.DataGridView1(0, 0).Selected = True
        f.ComboBox_Bui.SelectedIndex = 1
        f.Button1.PerformClick()
        Assert.True(Dialogs.Saw("2つの通り芯交点"))
        Assert.Equal(0, f.ListBox1.Items.Count)
        ' On the column kind, the same crossing takes 1C1. Placing 1C2 there afterwards replaces
        ' it, so the list holds one entry.
        f.ComboBox_Bui.SelectedIndex = 0
        f.Button1.PerformClick()
        f.ComboBox_Fug.SelectedItem = "1C2"
        f.Button1.PerformClick()
        ' Each list entry is the member code followed by the crossing's grid indices.
        Assert.Equal({"1C2  (0, 0)"}, f.ListBox1.Items.Cast(Of String)())
        f.Close()
    End Sub

    <Fact>
    Public Sub J33_Changing_a_placed_member_keeps_its_position()
        Dim t = Project()
        Place()
        ' This form edits members that Place has already saved.
        Dim f = MyProject.Forms.Form_DB_Position_Buzai
        f.Show()
        Application.DoEvents()
        f.ComboBox_Kai.SelectedIndex = 0
        f.ComboBox_Bui.SelectedIndex = 0
        Assert.Equal(2, f.ListBox1.Items.Count)
        ' The second entry, the column at X2, is changed to 1C2. Button1 applies the change and
        ' Button4 saves it.
        f.ListBox1.SelectedIndex = 1
        f.ComboBox_Fug.SelectedItem = "1C2"
        f.Button1.PerformClick()
        f.Button4.PerformClick()
        Reload()
        Assert.Equal({"C1", "C2"}, {Col_Pos_Db(0).fug, Col_Pos_Db(1).fug})
        ' The changed column still sits at X 6000.
        Assert.Equal(6000.0, Col_Pos_Db(1).ix)
    End Sub

    <Fact>
    Public Sub J34_Coordinate_conversion_moves_members_and_grid()
        Dim t = Project()
        Place()
        Dim f = MyProject.Forms.Form_DB_Position_Edit
        f.Show()
        Application.DoEvents()
        ' Every X coordinate of 6000 is rewritten as 6500. Button1 applies the change and Button3
        ' is pressed before reloading.
        f.RadioButton_x.Checked = True
        f.Before.Text = "6000"
        f.After.Text = "6500"
        f.Button1.PerformClick()
        f.Button3.PerformClick()
        Reload()
        ' Only the member at 6000 moves, and X1 stays at 0.
        Assert.Equal({0.0, 6500.0}, {Col_Pos_Db(0).ix, Col_Pos_Db(1).ix})
        Assert.Equal(6500.0, Gir_Pos_Db(0).jx)
        ' The grid file also holds a line with 6500, so the grid line moved along with the
        ' members.
        Assert.Contains("2|6500|0|0", File.ReadAllLines(Path.Combine(Data_Dir, "Grd_Pos_DB.dat")))
    End Sub

    <Fact>
    Public Sub Rc_Ichiren_is_built_from_the_placed_members()
        Dim t = Project()
        Place()
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        ' This is the same loading sequence as RcIchirenBeams, but without the floor list.
        Get_Fnd_Lst_Count()
        Get_Gir_Lst_Count()
        Get_Col_Lst_Count()
        Get_Flo_Lst_Count()
        Get_Slb_Lst_Count()
        Get_Wal_Lst_Count()
        Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        ' Outputs are ordered foundation, column, beam, slab, wall, so index 1 is columns and
        ' index 2 is beams. Each temp path is the same name with a .tmp extension.
        input_Rcichiren_Data_path = {"基礎", "柱", "梁", "ｽﾗﾌﾞ", "壁"}.Select(Function(n) Data_Dir & "\RC一連" & n & "_Input.dat").ToArray()
        input_Rcichiren_Temp_path = input_Rcichiren_Data_path.Select(Function(p) Path.ChangeExtension(p, "tmp")).ToArray()
        Calc_Rc_Ichiren()
        Dim col = File.ReadAllLines(input_Rcichiren_Data_path(1))
        ' Each of the two placed 1C1 columns gets its own 区分番号 line.
        Assert.Equal(2, col.Count(Function(l) l.Contains("|区分番号|") AndAlso l.Contains("|1C1|")))
        Assert.Contains(File.ReadAllLines(input_Rcichiren_Data_path(2)), Function(l) l.Contains("|区分番号|") AndAlso l.Contains("|2G1|"))
    End Sub

    <Fact>
    Public Sub User_frame_definition_reopens_with_its_saved_rows()
        Dim t = Project()
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_DB_Position
        f.Show()
        Application.DoEvents()
        Dim seen As New List(Of String)
        Dim closing As New List(Of Form)
        ' Button3 opens the user-frame dialog, and PerformClick only returns once that dialog
        ' closes. A 50 ms timer therefore handles the dialog from inside.
        Dim clock As New Timer With {.Interval = 50}
        AddHandler clock.Tick, Sub()
                                   ' The closing list keeps a dialog that is still closing from
                                   ' being handled again on a later tick.
                                   For Each u In Application.OpenForms.OfType(Of Form_3DB_user_Frame)().Where(Function(x) x.Visible And Not closing.Contains(x)).ToList()
                                       closing.Add(u)
                                       ' The first cell is Nothing on the first open, when the
                                       ' grid is empty. On the second open it is X9, read back
                                       ' from the saved file.
                                       seen.Add(CStr(u.DataGridView1(0, 0).Value))
                                       ' A row is added only when the grid is empty, so the second
                                       ' open adds nothing.
                                       If u.DataGridView1.Rows(0).IsNewRow Then u.DataGridView1.Rows.Add("X9", "X軸", "1000")
                                       u.Close()
                                   Next
                               End Sub
        clock.Start()
        Try
            f.Button3.PerformClick()
            f.Button3.PerformClick()
        Finally
            clock.Stop()
            f.Close()
        End Try
        Assert.Equal({Nothing, "X9"}, seen)
        Assert.StartsWith("X9|X軸|1000|", File.ReadAllText(Path.Combine(Data_Dir, "DB_user_Frame.dat")))
    End Sub

    <Fact>
    Public Sub Sample_grid_gives_each_line_the_span_to_the_next_and_storeys_from_the_foundation_up()
        Dim t = MasterScreenTests.Sample()
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        ' Each X line gets the span to the next. The last line has no next line, so it gets 0.
        Assert.Equal({6000.0, 6000.0, 0.0}, rc_vol_X_spn)
        Assert.Equal({5000.0, 5000.0, 0.0}, rc_vol_Y_spn)
        ' Storey names run from the foundation FG up to the roof RF.
        Assert.Equal({"FG", "1F", "2F", "RF"}, rc_vol_Z_nam)
        Assert.Equal({3500.0, 3500.0, 0.0}, rc_vol_Z_spn)
    End Sub

    ''' <summary>Reads the grid, storeys and member lists and builds RC 一連 as 演算処理 does;
    ''' returns its beam lines.</summary>
    Private Function RcIchirenBeams() As String()
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        Get_Fnd_Lst_Count()
        Get_Gir_Lst_Count()
        Get_Col_Lst_Count()
        Get_Flo_Lst_Count()
        Get_Slb_Lst_Count()
        Get_Wal_Lst_Count()
        Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        ' The floor list is expanded too, so sub-beams placed by floors reach Calc_Rc_Ichiren.
        Flo_Ele_Development(Data_Dir & "\" & Flo_Ele_Lst_path)
        input_Rcichiren_Data_path = {"基礎", "柱", "梁", "ｽﾗﾌﾞ", "壁"}.Select(Function(n) Data_Dir & "\RC一連" & n & "_Input.dat").ToArray()
        input_Rcichiren_Temp_path = input_Rcichiren_Data_path.Select(Function(p) Path.ChangeExtension(p, "tmp")).ToArray()
        Calc_Rc_Ichiren()
        ' Index 2 of the output paths is the beam file.
        Return File.ReadAllLines(input_Rcichiren_Data_path(2))
    End Function

    <Fact>
    Public Sub Rc_Ichiren_takes_the_sub_beam_on_line_X10_of_a_floor_of_ten_divisions()
        Dim t = Project()
        ' FL1 has 10 divisions and hangs 2G1 on line X10 between Y1 and Y2.
        File.WriteAllLines(Path.Combine(Data_Dir, "Flo_Ele_Lst.dat"), {"FL1|部材符号|FL1", "FL1|分割数|10|1|False", "FL1|梁配置|2G1|X10|X10|Y1|Y2|"})
        Place()
        ' FL1 on 2FL over X1/Y1 to X2/Y2.
        Dim f = MyProject.Forms.Form_DB_Position
        f.Show()
        Application.DoEvents()
        f.ComboBox_Kai.SelectedIndex = 1
        ' Kind index 3 places floors on the second storey.
        f.ComboBox_Bui.SelectedIndex = 3
        f.ComboBox_Fug.SelectedItem = "FL1"
        f.DataGridView1.ClearSelection()
        f.DataGridView1(0, 0).Selected = True
        ' Opposite corners (0,0) and (1,1) give the floor's extent.
        f.DataGridView1(1, 1).Selected = True
        f.Button1.PerformClick()
        f.Button4.PerformClick()
        Application.DoEvents()
        ' The sub-beam appears with a 区分番号 beginning B_ and carries the floor code FL1.
        Assert.Contains(RcIchirenBeams(), Function(l) l.Contains("|区分番号|B_") AndAlso l.Contains("床組符号:FL1"))
    End Sub

    <Fact>
    Public Sub S_Ichiren_sub_beam_on_a_floor_sloped_along_it_is_its_sloped_length()
        Dim t = Project()
        ' B1 is a steel sub-beam with an H section.
        File.WriteAllLines(Path.Combine(Data_Dir, "Gir_Ele_Lst.dat"), {"B1|部材符号|2|B1", "B1|梁種別|小梁|S|", "B1|S母材||H-300*150*6.5*9||"})
        File.WriteAllLines(Path.Combine(Data_Dir, "Flo_Ele_Lst.dat"), {"F1|部材符号|2|F1", "F1|分割数|2|2|True|", "F1|梁配置|B1|Y2|Y2|X1|X3|"})
        ' A third storey, RFL, is added above 2FL.
        File.WriteAllLines(Path.Combine(Data_Dir, "rc_vol_z.dat"), {"1FL|FG|3500|", "2FL||3500|", "RFL||0|"})
        ' Corners 1 and 4 at 3500, corners 2 and 3 at 5500: a 6000 run rising 2000 along X.
        For Each n In {"Flo_Pos_DB.dat", "Flo_Pos_sDB.dat"}
            ' The same floor record, with corners at 3500 and 5500, is written to both position
            ' files.
            File.WriteAllLines(Path.Combine(Data_Dir, n), {"F1|2FL|3500|0|0|5500|6000|0|5500|6000|5000|3500|0|5000|0|0|0|0|0"})
        Next
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        Get_Gir_Lst_Count()
        Get_Col_Lst_Count()
        Get_Flo_Lst_Count()
        Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        Flo_Ele_Development(Data_Dir & "\" & Flo_Ele_Lst_path)
        ' Get_S_Condition runs before Calc_S_Ichiren, following the member list expansions.
        Get_S_Condition()
        ' Index 0 is the column output and index 1 is the beam output.
        input_Sichiren_Data_path = {Data_Dir & "\S一連柱_Input.dat", Data_Dir & "\S一連梁_Input.dat"}
        input_Sichiren_Temp_path = input_Sichiren_Data_path.Select(Function(p) Path.ChangeExtension(p, "tmp")).ToArray()
        Calc_S_Ichiren()
        ' Plan 6000 × slope factor sqrt(6000² + 2000²) / 6000 = 6324.6, the sloped length.
        Assert.Contains(File.ReadAllLines(input_Sichiren_Data_path(1)), Function(l) l.Contains("|梁配置|") AndAlso l.Contains("|X 0|6324.55"))
    End Sub

    <Fact>
    Public Sub Rc_Ichiren_sub_beam_on_a_floor_sloped_along_it_is_its_sloped_length()
        Dim t = Project()
        File.WriteAllLines(Path.Combine(Data_Dir, "Gir_Ele_Lst.dat"), {"B1|部材符号|2|B1", "B1|梁種別|小梁|RC|", "B1|RC梁幅|300|300|300", "B1|RC梁背|600|600|600"})
        ' This is the RC counterpart of the steel case: the same floor and beam line, with RC
        ' sections.
        File.WriteAllLines(Path.Combine(Data_Dir, "Flo_Ele_Lst.dat"), {"F1|部材符号|2|F1", "F1|分割数|2|2|False|", "F1|梁配置|B1|Y2|Y2|X1|X3|"})
        File.WriteAllLines(Path.Combine(Data_Dir, "rc_vol_z.dat"), {"1FL|FG|3500|", "2FL||3500|", "RFL||0|"})
        ' Corners 1 and 4 at 3500, corners 2 and 3 at 5500: a 6000 run rising 2000 along X.
        File.WriteAllLines(Path.Combine(Data_Dir, "Flo_Pos_DB.dat"), {"F1|2FL|3500|0|0|5500|6000|0|5500|6000|5000|3500|0|5000|0|0|0|0|0"})
        ' Plan 6000 × slope factor sqrt(6000² + 2000²) / 6000 = 6324.6, the sloped length.
        Assert.Contains(RcIchirenBeams(), Function(l) l.Contains("|梁配置|") AndAlso l.Contains("|X 0|6324.55"))
    End Sub

    <Fact>
    Public Sub A_beam_addition_with_an_empty_level_loads_with_level_0()
        Dim t = Project()
        ' The level field is empty. It loads as 0, and 700 lands in hh.
        File.WriteAllLines(Path.Combine(Data_Dir, "Gmas_Pos_DB.dat"), {"B1|2|0|0|3500|6000|0|3500|0|6000||700|300|"})
        Reload()
        Assert.Equal({"B1", "0", "700"}, {Gmas_Pos_Db(0).fug, CStr(Gmas_Pos_Db(0).lv), CStr(Gmas_Pos_Db(0).hh)})
        ' The load is repeated, so a second pass over the same data must also succeed.
        Reload()
    End Sub

    <Fact>
    Public Sub Blank_lines_in_a_placement_file_take_no_slot()
        Dim t = Project()
        ' Blank lines sit between and after the records.
        File.WriteAllLines(Path.Combine(Data_Dir, "Wal_Pos_DB.dat"), {"W1|1|0|0|0", "", "W2|1|0|0|5000", "", ""})
        Reload()
        ' W2 takes slot 1, right after W1.
        Assert.Equal({"W1", "W2"}, {Wal_Pos_Db(0).fug, Wal_Pos_Db(1).fug})
    End Sub
End Class
