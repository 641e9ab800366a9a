' Keeps the search-option controls and the two-row search grid DataGridView201 in step by
' recoloring them whenever a radio button or check box changes. Each of the eight field check
' boxes owns one fixed grid column and shades that column's row 0 and row 1 cells. Check_all ticks
' or clears all eight boxes at once and leaves the grid coloring to their handlers.
' RadioButton_Set2 first clears every check box and then repaints columns 0 through Search_Col_n
' from the radio buttons, so it overwrites the coloring that the clearing triggers. Selected
' controls turn Cyan (Check_all turns Yellow), and Color.Empty returns a control to its default
' color.
Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    ''判別---------------------------------------------------------------
    ''画面検索時に列数取得
    ''検索項目行変更設定-------------------------------------------------------------------
    Private Sub RadioButton22_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton22.CheckedChanged
        If Me.RadioButton22.Checked = True Then
            Me.RadioButton22.BackColor = Color.Cyan
        Else
            Me.RadioButton22.BackColor = Color.Empty
        End If
        ' This runs after the recoloring on every change of RadioButton22, including when it
        ' becomes unchecked. RadioButton_Set2 then works from whichever of the four buttons is set
        ' at that moment.
        Call RadioButton_Set2()
    End Sub

    Private Sub RadioButton_Set2()
        ' Does nothing while none of the four mode buttons is checked, so the check boxes keep
        ' their ticks until a mode is set.
        If RadioButton1.Checked = False And RadioButton2.Checked = False And _
            RadioButton21.Checked = False And RadioButton22.Checked = False Then Exit Sub
        ' Unticking Check_all runs its handler, which also clears Check_kbn. Check_kbn is also
        ' cleared below, so it loses its tick when Check_all was already clear.
        Check_all.Checked = False
        Check_all.BackColor = Color.Empty
        Check_kbn.Checked = False
        Check_kbn.BackColor = Color.Empty
        ' Unticking each box below fires that box's handler only if it was ticked, and the handler
        ' grays both rows of its column. The loops further down run afterwards and overwrite those
        ' cells, so this clearing must stay before them.
        Check_ksy.Checked = False
        Check_ksy.BackColor = Color.Empty
        Check_kou.Checked = False
        Check_kou.BackColor = Color.Empty
        Check_tek1.Checked = False
        Check_tek1.BackColor = Color.Empty
        Check_tek2.Checked = False
        Check_tek2.BackColor = Color.Empty
        Check_tan.Checked = False
        Check_tan.BackColor = Color.Empty
        Check_zai.Checked = False
        Check_zai.BackColor = Color.Empty
        Check_mem.Checked = False
        Check_mem.BackColor = Color.Empty
        ' The loops run 0 To Search_Col_n inclusive, so Search_Col_n must be the last valid column
        ' index. For example, 7 paints columns 0 through 7. The grid also needs at least two rows,
        ' or Item throws.
        Dim i As Short

        ' With RadioButton21 set, RadioButton1 gives a white row 0 and a gray row 1, and
        ' RadioButton2 makes both rows white. If neither is checked, no cell is repainted.
        ' RadioButton22 grays both rows whatever RadioButton1 and RadioButton2 are.
        If RadioButton21.Checked = True Then
            If RadioButton1.Checked = True Then
                For i = 0 To Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 1).Style.BackColor = Color.LightGray
                Next

            ElseIf RadioButton2.Checked = True Then
                For i = 0 To Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 1).Style.BackColor = Color.White
                Next
            End If

        ElseIf RadioButton22.Checked = True Then
            For i = 0 To Search_Col_n
                DataGridView201.Item(i, 0).Style.BackColor = Color.LightGray
                DataGridView201.Item(i, 1).Style.BackColor = Color.LightGray
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only recolors itself. Unlike RadioButton22, it leaves the check boxes and the grid
    ''' untouched.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        If Me.RadioButton11.Checked = True Then
            Me.RadioButton11.BackColor = Color.Cyan
        Else
            Me.RadioButton11.BackColor = Color.Empty
        End If
    End Sub

    ''' <summary>
    ''' Highlights itself the same way as RadioButton11 and has no effect on other controls.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        If Me.RadioButton12.Checked = True Then
            Me.RadioButton12.BackColor = Color.Cyan
        Else
            Me.RadioButton12.BackColor = Color.Empty
        End If
    End Sub

    Private Sub Check_all_CheckedChanged(sender As Object, e As EventArgs) Handles Check_all.CheckedChanged
        ' Setting each box's Checked raises that box's own handler when its state changes, and
        ' that handler paints the matching grid column. A box already ticked is left as it is, and
        ' its column is not repainted here.
        If Check_all.Checked = True Then
            Check_all.BackColor = Color.Yellow

            Check_kbn.Checked = True
            Check_kbn.BackColor = Color.Cyan
            Check_ksy.Checked = True
            Check_ksy.BackColor = Color.Cyan
            Check_kou.Checked = True
            Check_kou.BackColor = Color.Cyan
            Check_tek1.Checked = True
            Check_tek1.BackColor = Color.Cyan
            Check_tek2.Checked = True
            Check_tek2.BackColor = Color.Cyan
            Check_tan.Checked = True
            Check_tan.BackColor = Color.Cyan
            Check_zai.Checked = True
            Check_zai.BackColor = Color.Cyan
            Check_mem.Checked = True
            Check_mem.BackColor = Color.Cyan
        Else
            ' Unticking Check_all, whether by the user or from RadioButton_Set2, clears all eight
            ' boxes. Unticking a single box does not clear Check_all, so it can stay yellow while
            ' some boxes are clear.
            Check_all.BackColor = Color.Empty

            Check_kbn.Checked = False
            Check_kbn.BackColor = Color.Empty
            Check_ksy.Checked = False
            Check_ksy.BackColor = Color.Empty
            Check_kou.Checked = False
            Check_kou.BackColor = Color.Empty
            Check_tek1.Checked = False
            Check_tek1.BackColor = Color.Empty
            Check_tek2.Checked = False
            Check_tek2.BackColor = Color.Empty
            Check_tan.Checked = False
            Check_tan.BackColor = Color.Empty
            Check_zai.Checked = False
            Check_zai.BackColor = Color.Empty
            Check_mem.Checked = False
            Check_mem.BackColor = Color.Empty
        End If
    End Sub

    ''' <summary>
    ''' Db_c fixes the grid column each box controls: kbn 0, ksy 1, kou 2, zai 3, tek1 4, tek2 5,
    ''' tan 6, mem 7. When ticked, row 0 turns white, and row 1 turns white only if RadioButton2 is
    ''' checked, otherwise LightGray. When unticked, both rows go LightGray. RadioButton21 and
    ''' RadioButton22 are not consulted, so ticking a box while RadioButton22 is set still whitens
    ''' row 0.
    ''' </summary>
    Private Sub Check_kbn_CheckedChanged(sender As Object, e As EventArgs) Handles Check_kbn.CheckedChanged
        Dim Db_c As Short = 0
        If Check_kbn.Checked = True Then
            Check_kbn.BackColor = Color.Cyan
            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_kbn.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 1, with the same coloring rule as Check_kbn.
    ''' </summary>
    Private Sub Check_ksy_CheckedChanged(sender As Object, e As EventArgs) Handles Check_ksy.CheckedChanged
        Dim Db_c As Short = 1
        If Check_ksy.Checked = True Then
            Check_ksy.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_ksy.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 2, with the same coloring rule as Check_kbn.
    ''' </summary>
    Private Sub Check_kou_CheckedChanged(sender As Object, e As EventArgs) Handles Check_kou.CheckedChanged
        Dim Db_c As Short = 2
        If Check_kou.Checked = True Then
            Check_kou.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_kou.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 3 belongs to zai, even though Check_all sets this box after tan. For example, ticking
    ''' it with RadioButton1 set makes cell (3,0) White and cell (3,1) LightGray.
    ''' </summary>
    Private Sub Check_zai_CheckedChanged(sender As Object, e As EventArgs) Handles Check_zai.CheckedChanged
        Dim Db_c As Short = 3
        If Check_zai.Checked = True Then
            Check_zai.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_zai.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 4, with the same rule. The index is hard-coded, so moving grid columns means changing
    ''' Db_c in the matching handler.
    ''' </summary>
    Private Sub Check_tek1_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tek1.CheckedChanged
        Dim Db_c As Short = 4
        If Check_tek1.Checked = True Then
            Check_tek1.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tek1.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 5, with the same coloring rule as Check_kbn.
    ''' </summary>
    Private Sub Check_tek2_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tek2.CheckedChanged
        Dim Db_c As Short = 5
        If Check_tek2.Checked = True Then
            Check_tek2.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tek2.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 6, with the same coloring rule as Check_kbn.
    ''' </summary>
    Private Sub Check_tan_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tan.CheckedChanged
        Dim Db_c As Short = 6
        If Check_tan.Checked = True Then
            Check_tan.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tan.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Column 7, the highest index any box uses, so the grid needs at least eight columns for this
    ''' handler.
    ''' </summary>
    Private Sub Check_mem_CheckedChanged(sender As Object, e As EventArgs) Handles Check_mem.CheckedChanged
        Dim Db_c As Short = 7
        If Check_mem.Checked = True Then
            Check_mem.BackColor = Color.Cyan

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.White
            If RadioButton2.Checked = True Then
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_mem.BackColor = Color.Empty

            DataGridView201.Item(Db_c, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(Db_c, 1).Style.BackColor = Color.LightGray
        End If
    End Sub


End Class
