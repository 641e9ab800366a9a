' Menu handlers on the main estimating form that open the building-database, RC and steel input
' windows and mark which inputs already hold data. Each Click handler first scans DataGridView1's
' selected rows, and if one of them is the grid's last row it shows a notice and returns;
' otherwise it shows a child form modelessly. The DropDownOpened handlers run every time their
' menu opens. They clear the item check marks and set them again according to whether a matching
' file in Data_Dir exists and has non-zero length. The two manual-calculation handlers also set
' Add_Manual_StartingArgument before opening their form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the wall slit window once the selection check passes.
    ''' </summary>
    Private Sub 壁スリットToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 壁ｽﾘｯﾄToolStripMenuItem.Click

        ' Index equals RowCount - 1 only for the last row, so with five rows a selection that
        ' includes index 4 stops here while indices 0 to 3 pass. With no rows selected the loop
        ' body never runs and the form opens anyway.
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ' The message box result is stored in the shared ans field and is not read again
                ' in this handler.
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        ' Show is modeless, so the handler returns at once and the main form stays usable while
        ' the child window is open.
        Form_Srt_Ele.Show()
    End Sub

    ''' <summary>
    ''' Same selection guard as the wall slit handler, then opens the wall assembly window.
    ''' </summary>
    Private Sub 壁組ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁組ToolStripMenuItem.Click

        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Wal_Ele.Show()
    End Sub

    ''' <summary>
    ''' Same selection guard, then opens the steel joint window.
    ''' </summary>
    Private Sub 鉄骨継手ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 鉄骨継手ToolStripMenuItem.Click

        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Jnt_Ele.Show()
    End Sub
    ''' <summary>
    ''' Same selection guard for the column base list. The Handles clause sits on a continuation
    ''' line.
    ''' </summary>
    Private Sub 柱脚リストToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles 柱脚リストToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Bpl_Ele.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds the check marks each time the building DB menu opens, so they reflect the files as
    ''' they are at that moment rather than when the form loaded.
    ''' </summary>
    Private Sub 建物DBToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles 建物DBToolStripMenuItem.DropDownOpened
        Dim file_nam As String = ""
        Dim Flc_ok As Boolean
        建物DB配置ToolStripMenuItem.Checked = False
        ' This also refreshes the RC manual-calculation check, using the same file name that the
        ' RC menu handler builds from tek_Data_nam(0).
        file_nam = Data_Dir & "\" & tek_Data_nam(0) & ".dat"
        Flc_ok = False
        ' Dir returns an empty string when nothing matches, so a positive length means the file
        ' exists. FileLen then rejects a zero-byte file, so an existing but empty file still
        ' leaves the check off.
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        手計算RCToolStripMenuItem.Checked = Flc_ok

        ' One file, named by Grd_Pos_DB_path, drives all three building DB checks, so they are
        ' always on or off together.
        file_nam = Data_Dir & "\" & Grd_Pos_DB_path
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If

        建物DB配置ToolStripMenuItem.Checked = Flc_ok

        建物DB部材編集ToolStripMenuItem.Checked = Flc_ok
        建物DB座標編集ToolStripMenuItem.Checked = Flc_ok
    End Sub

    ''' <summary>
    ''' Opens the placement window after the usual selection guard.
    ''' </summary>
    Private Sub 建物DB配置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 建物DB配置ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_DB_Position.Show()
    End Sub

    ''' <summary>
    ''' Opens the member editing window after the usual selection guard.
    ''' </summary>
    Private Sub 建物DB部材編集ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 建物DB部材編集ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_DB_Position_Buzai.Show()
    End Sub

    ''' <summary>
    ''' Opens the coordinate editing window after the usual selection guard.
    ''' </summary>
    Private Sub 建物DB座標編集ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 建物DB座標編集ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_DB_Position_Edit.Show()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to the RC estimating menu through its Handles
    ''' clause.
    ''' </summary>
    Private Sub ToolStripMenuItem12_DropDownOpened(ByVal sender As Object, ByVal e As EventArgs) Handles RC積算ToolStripMenuItem.DropDownOpened

        Dim file_nam As String = ""
        Dim Flc_ok As Boolean

        ' Only the exact string "All Ok" leaves the individual RC items usable. This handler sets
        ' Enabled to False but never back to True.
        If Function_Restriction <> "All Ok" Then
            個別RC基礎ToolStripMenuItem.Enabled = False
            個別RC柱ToolStripMenuItem.Enabled = False
            個別RC梁ToolStripMenuItem.Enabled = False
            個別RCｽﾗﾌﾞToolStripMenuItem.Enabled = False
            個別RC壁ToolStripMenuItem.Enabled = False
        End If

        手計算RCToolStripMenuItem.Checked = False
        個別RC基礎ToolStripMenuItem.Checked = False
        個別RC柱ToolStripMenuItem.Checked = False
        個別RC梁ToolStripMenuItem.Checked = False
        個別RCｽﾗﾌﾞToolStripMenuItem.Checked = False
        個別RC壁ToolStripMenuItem.Checked = False
        ' All six checks were cleared just above, so an item whose file has been removed since the
        ' last opening ends up unchecked. Each block below then sets only its own item.
        file_nam = Data_Dir & "\" & tek_Data_nam(0) & ".dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        手計算RCToolStripMenuItem.Checked = Flc_ok
        ' The individual RC input files have fixed names in Data_Dir, unlike the
        ' manual-calculation file, whose name comes from tek_Data_nam.
        file_nam = Data_Dir & "\RC個別基礎_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別RC基礎ToolStripMenuItem.Checked = Flc_ok
        file_nam = Data_Dir & "\RC個別柱_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別RC柱ToolStripMenuItem.Checked = Flc_ok

        file_nam = Data_Dir & "\RC個別梁_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別RC梁ToolStripMenuItem.Checked = Flc_ok

        file_nam = Data_Dir & "\RC個別ｽﾗﾌﾞ_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別RCｽﾗﾌﾞToolStripMenuItem.Checked = Flc_ok

        file_nam = Data_Dir & "\RC個別壁_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別RC壁ToolStripMenuItem.Checked = Flc_ok
    End Sub
    ''' <summary>
    ''' Opens the RC manual-calculation form after the selection guard.
    ''' </summary>
    Private Sub RC手計算ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手計算RCToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        ' The value is set before Show so it is already in place when the form opens. The steel
        ' handler sets 1 before opening its own form.
        Add_Manual_StartingArgument = 0
        Form_Manual_Rc.Show()
    End Sub

    ''' <summary>
    ''' Each individual RC handler opens its own window after the selection guard and sets no shared
    ''' values.
    ''' </summary>
    Private Sub 個別RC基礎ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別RC基礎ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_RcKobetu_Fnd.Show()
    End Sub

    Private Sub 個別RC柱ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 個別RC柱ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_RcKobetu_Col.Show()
    End Sub

    Private Sub 個別RC梁ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別RC梁ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_RcKobetu_Gir.Show()
    End Sub

    Private Sub RCｽﾗﾌﾞToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別RCｽﾗﾌﾞToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_RcKobetu_Slb.Show()
    End Sub

    Private Sub RC壁ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別RC壁ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_RcKobetu_Wpl.Show()
    End Sub

    ''' <summary>
    ''' The individual steel handlers follow the same pattern as the individual RC handlers.
    ''' </summary>
    Private Sub 個別S柱ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別S柱ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_SKobetu_Col.Show()
    End Sub

    Private Sub 個別S梁ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 個別S梁ToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_SKobetu_Gir.Show()
    End Sub

    ''' <summary>
    ''' Follows the RC menu logic for steel, with two individual items and the manual file name
    ''' taken from tek_Data_nam(1).
    ''' </summary>
    Private Sub 鉄骨積算ToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As EventArgs) Handles 鉄骨積算ToolStripMenuItem.DropDownOpened
        Dim file_nam As String = ""
        Dim Flc_ok As Boolean
        Dim Datas As String = ""

        ' As in the RC menu, a restricted licence string only disables the individual items, and
        ' the manual-calculation item stays enabled.
        If Function_Restriction <> "All Ok" Then
            個別S柱ToolStripMenuItem.Enabled = False
            個別S梁ToolStripMenuItem.Enabled = False
        End If

        手計算SToolStripMenuItem.Checked = False
        個別S柱ToolStripMenuItem.Checked = False
        個別S梁ToolStripMenuItem.Checked = False

        ' Index 1 of tek_Data_nam names the steel manual file, while the RC menus use index 0.
        file_nam = Data_Dir & "\" & tek_Data_nam(1) & ".dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        手計算SToolStripMenuItem.Checked = Flc_ok
        ' Beams are checked before columns. The order does not matter because each block writes
        ' only its own item's check.
        file_nam = Data_Dir & "\S個別梁_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別S梁ToolStripMenuItem.Checked = Flc_ok

        file_nam = Data_Dir & "\S個別柱_Input.dat"
        Flc_ok = False
        If Len(Dir(file_nam, FileAttribute.Normal)) > 0 Then
            If FileLen(file_nam) > 0 Then Flc_ok = True
        End If
        個別S柱ToolStripMenuItem.Checked = Flc_ok
    End Sub

    ''' <summary>
    ''' Opens the steel manual-calculation form after the selection guard.
    ''' </summary>
    Private Sub 手計算SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手計算SToolStripMenuItem.Click
        For Each Dgr As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Dgr.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        ' Set to 1 before Show, where the RC manual handler sets 0, so the opened form finds the
        ' value already assigned.
        Add_Manual_StartingArgument = 1
        Form_Manual_Tekkotu.Show()
    End Sub
End Class
