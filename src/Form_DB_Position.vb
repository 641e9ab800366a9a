''' <summary>
''' 建物DB配置。階・部位・部材符号を選び、通り芯交点の表 (列が X通り、行が Y通り) で交点を選んで「配置」を押すと
''' 配置データ (Module_Sharing_DB_Position) に部材を立てる。柱・基礎は選んだ交点ごとに、梁・壁・梁増打ちは選んだ
''' 2交点の間に、床は2交点を対角とする矩形に立てる。同じ位置の同じ部位は差し替える。「DB更新して終了」で
''' Grd_Pos_DB.dat と *_Pos_DB.dat (鉄骨は *_Pos_sDB.dat も) に書く。
''' </summary>
Public Class Form_DB_Position

    ''' <summary>
    ''' Set once in Load and reused as the caption of every message box this form shows.
    ''' </summary>
    Dim Taitol As String
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    ''' <summary>
    ''' ListBox1 の各行が指す配置データ番号。
    ''' </summary>
    Dim Lst_No As New List(Of Integer)

    ''' <summary>
    ''' Setting the two SelectedIndex values at the end fires both SelectedIndexChanged handlers.
    ''' That means the grid columns, grid rows and floor list must already exist, because Show_Plan
    ''' clears cells by the grid's row and column counts.
    ''' </summary>
    Private Sub Form_DB_Position_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, j, k, m As Integer
        Dim x, y, z As Double

        Taitol = "建物DB配置"
        Menu_Rock_On()
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        Get_Db_Pos_Start()

        ' 通り芯交点は 層→Y通り→X通り の順に番号を振る。数が通り芯と合わなければ作り直す。
        k = 0
        ' Only entries whose no is not blank are counted. A blank slot anywhere leaves the count
        ' short and forces the rebuild below.
        For i = 0 To Grd_Db_Count
            If Len(Trim(Grd_Pos_Db(i).no)) > 0 Then k = k + 1
        Next
        ' For example, 3 X lines (rc_vol_X_n = 2), 2 Y lines (rc_vol_Y_n = 1) and 2 layers
        ' (rc_vol_Z_n = 1) need 3 * 2 * 2 = 12 intersections.
        If k <> (rc_vol_X_n + 1) * (rc_vol_Y_n + 1) * (rc_vol_Z_n + 1) Then
            ' ReDim without Preserve empties every entry before the table is refilled.
            ReDim Grd_Pos_Db(Grd_Db_Count)
            i = 0 : z = 0
            For m = 0 To rc_vol_Z_n
                y = 0
                For j = 0 To rc_vol_Y_n
                    x = 0
                    For k = 0 To rc_vol_X_n
                        ' The number no is one more than the index i. Because i advances fastest
                        ' along X, then Y, then layer, it matches the index that Grd_No computes.
                        Grd_Pos_Db(i).no = i + 1 : Grd_Pos_Db(i).x = x : Grd_Pos_Db(i).y = y : Grd_Pos_Db(i).z = z
                        ' Each coordinate is a running sum of the spans before it. With X spans
                        ' 6000 and 7000, the three X lines land at 0, 6000 and 13000.
                        x += rc_vol_X_spn(k) : i += 1
                    Next
                    y += rc_vol_Y_spn(j)
                Next
                ' z is the level of layer m. Layer m's height, rc_vol_Z_spn(m), is the same value
                ' Put_Member uses as the storey height.
                z += rc_vol_Z_spn(m)
            Next
        End If

        For k = 0 To rc_vol_X_n
            ' Column k stands for X line k, and row j for Y line j. Grd_No and Show_Plan rely on
            ' that mapping to turn a cell into an intersection.
            DataGridView1.Columns.Add("X" & k, rc_vol_X_nam(k) & "")
            ' Sorting is turned off so that a click on a column header cannot reorder cells away
            ' from their grid lines.
            DataGridView1.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For j = 0 To rc_vol_Y_n
            DataGridView1.Rows.Add()
            DataGridView1.Rows(j).HeaderCell.Value = rc_vol_Y_nam(j) & ""
        Next
        For m = 0 To rc_vol_Z_n
            ComboBox_Kai.Items.Add(rc_vol_Z_snm(m) & "")
        Next
        ComboBox_Bui.Items.AddRange(Db_Pos_Bui_nam)
        ' The floor is selected first, while the part is still -1, so Show_Plan returns early.
        ' Selecting the part then refills the code list and draws the plan once.
        ComboBox_Kai.SelectedIndex = 0
        ComboBox_Bui.SelectedIndex = 0
    End Sub

    Private Sub Form_DB_Position_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' X通り k、Y通り j、層 m の通り芯交点の番号 (Grd_Pos_Db の添字)。
    ''' </summary>
    Private Function Grd_No(ByVal k As Integer, ByVal j As Integer, ByVal m As Integer) As Integer
        ' For example, with 3 X lines and 2 Y lines, k = 1, j = 1, m = 1 gives (1 * 2 + 1) * 3 + 1
        ' = 10.
        Return (m * (rc_vol_Y_n + 1) + j) * (rc_vol_X_n + 1) + k
    End Function

    Private Sub ComboBox_Bui_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Bui.SelectedIndexChanged
        ' The first code is preselected so that Button1 has a code to place without further input.
        ComboBox_Fug.Items.Clear()
        ComboBox_Fug.Items.AddRange(Get_Db_Pos_Lst(ComboBox_Bui.SelectedIndex).ToArray)
        If ComboBox_Fug.Items.Count > 0 Then ComboBox_Fug.SelectedIndex = 0
        Show_Plan()
    End Sub

    Private Sub ComboBox_Kai_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Kai.SelectedIndexChanged
        Show_Plan()
    End Sub

    ''' <summary>
    ''' 選んだ階・部位の配置済み部材を ListBox1 に並べ、柱・基礎は交点の欄にも符号を出す。
    ''' </summary>
    Private Sub Show_Plan()
        Dim bui As Short = ComboBox_Bui.SelectedIndex
        Dim m As Integer = ComboBox_Kai.SelectedIndex
        Dim i, j, k, n As Integer
        Dim fug As String = ""
        Dim x, y, z, x2, y2 As Double
        Dim sel As Integer = -1

        ' Either box can still be -1 during Load, before both have been filled.
        If bui < 0 Or m < 0 Then Exit Sub
        ' Apart from choosing the count, this stores the chosen floor in the part's _zno global.
        ' Put_Member later reads that value for the storey height and the floor name. sel is the
        ' slot last placed for this part, and columns have none.
        Select Case bui
            Case 0 : Col_Pos_zno = m : n = Col_Pos_Cnt
            Case 1 : Gir_Pos_zno = m : n = Gir_Pos_Cnt : sel = Gir_Click_Pos
            Case 2 : Fnd_Pos_zno = m : n = Fnd_Pos_Cnt : sel = Fnd_Click_Pos
            Case 3 : Flo_Pos_zno = m : n = Flo_Pos_Cnt : sel = Flo_Click_Pos
            Case 4 : Wal_Pos_zno = m : n = Wal_Pos_Cnt : sel = Wal_Click_Pos
            Case 5 : Gmas_Pos_zno = m : n = Gmas_Pos_Cnt : sel = Gmas_Click_Pos
        End Select

        ListBox1.Items.Clear()
        Lst_No.Clear()
        ' Every cell is blanked first, so codes from the previous floor or part do not stay on
        ' screen.
        For j = 0 To DataGridView1.RowCount - 1
            For k = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Item(k, j).Value = ""
            Next
        Next
        For i = 0 To n - 1
            Get_Db_Pos_Item(bui, i, fug, x, y, z, x2, y2)
            ' A member belongs to the floor only when its i-end z exactly equals the level of that
            ' floor's first intersection. Slots with a blank code, which are removed members, are
            ' skipped.
            If Len(fug) <= 0 Or z <> Grd_Pos_Db(Grd_No(0, 0, m)).z Then Continue For
            ' Lst_No grows in step with ListBox1, so row r of the list refers to data slot
            ' Lst_No(r), which Button2 uses.
            Lst_No.Add(i)
            If bui = 0 Or bui = 2 Then
                ListBox1.Items.Add(fug & "  (" & x & ", " & y & ")")
                For j = 0 To rc_vol_Y_n
                    For k = 0 To rc_vol_X_n
                        ' A cell shows the code when its intersection's x and y exactly equal the
                        ' member's i-end. Only columns and foundations are marked in the grid.
                        If Grd_Pos_Db(Grd_No(k, j, m)).x = x And Grd_Pos_Db(Grd_No(k, j, m)).y = y Then DataGridView1.Item(k, j).Value = fug
                    Next
                Next
            Else
                ListBox1.Items.Add(fug & "  (" & x & ", " & y & ")-(" & x2 & ", " & y2 & ")")
            End If
            ' The row for the member placed last is reselected, using the Click_Pos that
            ' Put_Member set.
            If i = sel Then ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        Next
    End Sub

    ''' <summary>
    ''' 配置。柱・基礎は選んだ交点すべてに、ほかの部位は選んだ2交点 (行順・列順で先が i端) に立てる。
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim bui As Short = ComboBox_Bui.SelectedIndex
        Dim m As Integer = ComboBox_Kai.SelectedIndex
        ' The code is taken from the box's text, so a typed code that is not in the list is placed
        ' as well.
        Dim code As String = Trim(ComboBox_Fug.Text)
        Dim cel As New List(Of DataGridViewCell)

        If Len(code) <= 0 Then
            smsg = "<部材符号>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For Each c As DataGridViewCell In DataGridView1.SelectedCells
            cel.Add(c)
        Next
        ' The key row * 10000 + column orders cells by row, then by column, while there are fewer
        ' than 10000 columns. For example, (row 2, col 0) gives 20000 and (row 1, col 3) gives
        ' 10003, so the row-1 cell becomes the i-end.
        cel.Sort(Function(a, b) (a.RowIndex * 10000 + a.ColumnIndex) - (b.RowIndex * 10000 + b.ColumnIndex))

        ' Columns and foundations are placed once for each selected cell, with both ends on the
        ' same intersection. With no cells selected, nothing is placed.
        If bui = 0 Or bui = 2 Then
            For Each c As DataGridViewCell In cel
                Grd_Click_Pos = Grd_No(c.ColumnIndex, c.RowIndex, m)
                Put_Member(bui, Grd_Click_Pos, Grd_Click_Pos, code)
            Next
        ElseIf cel.Count = 2 Then
            Grd_Click_Pos = Grd_No(cel(0).ColumnIndex, cel(0).RowIndex, m)
            Put_Member(bui, Grd_Click_Pos, Grd_No(cel(1).ColumnIndex, cel(1).RowIndex, m), code)
        Else
            smsg = "<配置する2つの通り芯交点>を選択してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Show_Plan()
    End Sub

    ''' <summary>
    ''' 交点 g1 (i端) と g2 (j端) に部位 bui の部材 code を立てる。高さは層の階高 rc_vol_Z_spn。
    ''' </summary>
    Private Sub Put_Member(ByVal bui As Short, ByVal g1 As Integer, ByVal g2 As Integer, ByVal code As String)
        Dim i, n, zno As Integer
        Dim fug As String = ""
        Dim x, y, z, x2, y2, hh As Double
        Dim p1 As Grd_Pos_Db_Lst = Grd_Pos_Db(g1)
        Dim p2 As Grd_Pos_Db_Lst = Grd_Pos_Db(g2)

        Select Case bui
            Case 0 : n = Col_Pos_Cnt : zno = Col_Pos_zno
            Case 1 : n = Gir_Pos_Cnt : zno = Gir_Pos_zno
            Case 2 : n = Fnd_Pos_Cnt : zno = Fnd_Pos_zno
            Case 3 : n = Flo_Pos_Cnt : zno = Flo_Pos_zno
                ' 床は 1 が小さい角、3 が対角。
                p1.x = Math.Min(Grd_Pos_Db(g1).x, Grd_Pos_Db(g2).x) : p2.x = Math.Max(Grd_Pos_Db(g1).x, Grd_Pos_Db(g2).x)
                p1.y = Math.Min(Grd_Pos_Db(g1).y, Grd_Pos_Db(g2).y) : p2.y = Math.Max(Grd_Pos_Db(g1).y, Grd_Pos_Db(g2).y)
            Case 4 : n = Wal_Pos_Cnt : zno = Wal_Pos_zno
            Case 5 : n = Gmas_Pos_Cnt : zno = Gmas_Pos_zno
        End Select
        ' hh is the height of the floor whose index the part's _zno holds, as last set by
        ' Show_Plan.
        hh = rc_vol_Z_spn(zno)

        ' The loop looks for a live member of this part whose coordinates, as Get_Db_Pos_Item
        ' reports them, match p1 and p2. On a match it exits with i at that slot, which is then
        ' overwritten. Otherwise i ends at n, the next unused slot. Blanked slots are never
        ' reused.
        For i = 0 To n - 1
            Get_Db_Pos_Item(bui, i, fug, x, y, z, x2, y2)
            If Len(fug) > 0 And x = p1.x And y = p1.y And z = p1.z And x2 = p2.x And y2 = p2.y Then Exit For
        Next

        Select Case bui
            Case 0
                ' When i passes the upper bound, the array is resized to i * 2 and keeps its
                ' contents. For example, a bound of 10 and i = 11 give a bound of 22.
                If i > Col_Db_Count Then Col_Db_Count = i * 2 : ReDim Preserve Col_Pos_Db(Col_Db_Count)
                With Col_Pos_Db(i)
                    .ix = p1.x : .iy = p1.y : .iz = p1.z : .jx = p1.x : .jy = p1.y : .jz = p1.z + hh
                End With
                ' The count grows only when the search found no match and i is the new slot n.
                If i = n Then Col_Pos_Cnt += 1
            Case 1
                If i > Gir_Db_Count Then Gir_Db_Count = i * 2 : ReDim Preserve Gir_Pos_Db(Gir_Db_Count)
                With Gir_Pos_Db(i)
                    ' A girder lies level at the i-end height and has no vertical extent.
                    .ix = p1.x : .iy = p1.y : .iz = p1.z : .jx = p2.x : .jy = p2.y : .jz = p1.z
                End With
                If i = n Then Gir_Pos_Cnt += 1
                Gir_Click_Pos = i
            Case 2
                If i > Fnd_Db_Count Then Fnd_Db_Count = i * 2 : ReDim Preserve Fnd_Pos_Db(Fnd_Db_Count)
                With Fnd_Pos_Db(i)
                    ' Only the i-end is stored for a foundation.
                    .ix = p1.x : .iy = p1.y : .iz = p1.z
                End With
                If i = n Then Fnd_Pos_Cnt += 1
                Fnd_Click_Pos = i
            Case 3
                If i > Flo_Db_Count Then Flo_Db_Count = i * 2 : ReDim Preserve Flo_Pos_Db(Flo_Db_Count)
                With Flo_Pos_Db(i)
                    ' The corners run from (min x, min y) to (max x, min y), then (max x, max y),
                    ' then (min x, max y). For example, picks at (6000, 0) and (0, 5000) give the
                    ' corners (0,0), (6000,0), (6000,5000) and (0,5000), with wx = 6000 and wy =
                    ' 5000.
                    .z1 = p1.z : .x1 = p1.x : .y1 = p1.y
                    .z2 = p1.z : .x2 = p2.x : .y2 = p1.y
                    .z3 = p1.z : .x3 = p2.x : .y3 = p2.y
                    .z4 = p1.z : .x4 = p1.x : .y4 = p2.y
                    .sx = .x1 : .sy = .y1 : .wx = .x2 - .x1 : .wy = .y4 - .y1
                End With
                If i = n Then Flo_Pos_Cnt += 1
                Flo_Click_Pos = i
            Case 4
                If i > Wal_Db_Count Then Wal_Db_Count = i * 2 : ReDim Preserve Wal_Pos_Db(Wal_Db_Count)
                ' 1・2 が下端、4・3 がその上 (柱の i端・j端と突き合わせる並び)。
                With Wal_Pos_Db(i)
                    .z1 = p1.z : .x1 = p1.x : .y1 = p1.y
                    .z2 = p1.z : .x2 = p2.x : .y2 = p2.y
                    .z3 = p1.z + hh : .x3 = p2.x : .y3 = p2.y
                    .z4 = p1.z + hh : .x4 = p1.x : .y4 = p1.y
                    ' ll is the plan length between the two ends. For example, an i-end at (0, 0)
                    ' and a j-end at (3000, 4000) give 5000.
                    .sx = .x1 : .sy = .y1 : .ll = Math.Sqrt((p2.x - p1.x) ^ 2 + (p2.y - p1.y) ^ 2) : .lh = hh
                End With
                If i = n Then Wal_Pos_Cnt += 1
                Wal_Click_Pos = i
            Case 5
                If i > Gmas_Db_Count Then Gmas_Db_Count = i * 2 : ReDim Preserve Gmas_Pos_Db(Gmas_Db_Count)
                With Gmas_Pos_Db(i)
                    .ix = p1.x : .iy = p1.y : .iz = p1.z : .jx = p2.x : .jy = p2.y : .jz = p1.z
                    .ll = Math.Sqrt((p2.x - p1.x) ^ 2 + (p2.y - p1.y) ^ 2)
                End With
                If i = n Then Gmas_Pos_Cnt += 1
                Gmas_Click_Pos = i
        End Select
        ' i is the matched or new slot. The code is saved together with the name of the floor the
        ' member was placed on.
        Set_Db_Pos_Fug(bui, i, rc_vol_Z_snm(zno), code)
    End Sub

    ''' <summary>
    ''' ListBox1 で選んだ配置済み部材を外す (符号を空にし、書き出しで落とす)。
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' Lst_No turns the list row into the data slot. The slot stays in the array with a blank
        ' code, so Show_Plan and Put_Member's search both skip it.
        Set_Db_Pos_Fug(ComboBox_Bui.SelectedIndex, Lst_No(ListBox1.SelectedIndex), "", "")
        Show_Plan()
    End Sub

    ''' <summary>
    ''' ﾕｰｻﾞｰﾌﾚｰﾑ定義 (DB_user_Frame.dat)。閉じるとメニューの鍵が外れるので、戻ったら掛け直す。
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A new window each time: its Load replaces the designer's Column1, so a reused one fails.
        Using wForm As New Form_3DB_user_Frame
            ' ShowDialog blocks this form until the other window closes. Using disposes that
            ' window afterwards.
            wForm.ShowDialog()
        End Using
        Menu_Rock_On()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Only Yes writes and closes the form. No and Cancel both leave it open with the edits
        ' still in memory.
        ans = MessageBox.Show("配置を建物DBに書き込んで終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then Exit Sub
        ' The data is written before Close, and FormClosed then runs Menu_Rock_Off.
        Put_Db_Position_Data()
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ans = MessageBox.Show("加えた変更を更新しないで終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then Exit Sub
        ' Nothing is written here. FormClosed still runs Menu_Rock_Off.
        Me.Close()
    End Sub

End Class
