' Fills the List_mas list box with choices for the cell being edited, then writes the user's pick
' back into that cell. Set_List_master picks its source from Tool_pos and the current grid column
' (Grid_Cbe_Cell_X or Grid_Slb_Cell_X). It reads rows from data files under Data_Dir or from the
' in-memory Gir_, Gmas_, Slb_ and Cig_ arrays. List_mas_Click relies on the text layouts built
' there: it cuts at "___" or takes the first 10 characters. It stores the result in
' DataGridView_Cbe or DataGridView_Slb at the Grid_*_Cell_X/Y position, then calls Put_data.
Imports System.Math
Partial Public Class Form_Flo_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Branches test Tool_pos by substring in order, so the specific "Cbe_..." tests must stay
    ''' ahead of the plain "Cbe" test, which would match them too.
    ''' </summary>
    Private Sub Set_List_master()
        Dim Mem_Cnt As Integer = 99
        Dim T6, T1, T2, T3, T4, T5 As String
        Dim Mjx, Mkx As Short
        Dim Wmsg As String = ""

        Mjx = 0
        ' Sorting is off so fixed entries stay at the top and rows keep their file or array order.
        List_mas.Sorted = False
        List_mas.Items.Clear()  'これでリストボックスをクリアしている

        ' Here "剛接" is always listed, but "なし" is added only when the file exists and is
        ' non-empty.
        If InStr(1, Tool_pos, "Cbe_sig") <> 0 Then

            List_mas.Items.Add("剛接")

            Wmsg = Data_Dir + "\Ste_Pin_Lst.dat"
            If Len(Trim(Wmsg)) > 0 Then
                ' Dir returns an empty string for a missing file, and FileLen skips an empty one.
                If Len(Dir(Wmsg)) > 0 Then
                    If FileLen(Wmsg) > 0 Then
                        ' File number 1 is reused by every branch, so it must be closed before
                        ' another FileOpen(1).
                        FileOpen(1, Wmsg, OpenMode.Input)
                        Dim ncol As Short = 30
                        Dim Wstr1(ncol) As Object, Wstr As String
                        Wstr = ""
                        List_mas.Items.Add("なし")
                        Do Until EOF(1) = True
                            Wstr = LineInput(1)
                            ' Clearing the array each line stops a short row from keeping fields
                            ' of the previous row.
                            ReDim Wstr1(ncol)
                            Call Line_Analysis_IO(Wstr, Wstr1, ncol)
                            ' Rows with a blank first field are skipped; an entry joins fields 1
                            ' and 2, e.g. "P1" and "base" give "P1___base".
                            If Len(Trim(Wstr1(1))) > 0 Then
                                Dim Fig_nm As String = Wstr1(1) & "___" & Wstr1(2)
                                List_mas.Items.Add(Fig_nm)
                            End If
                        Loop
                        FileClose(1)
                    End If
                End If
            End If

        ElseIf InStr(1, Tool_pos, "Cbe_jnt") <> 0 Then

            Wmsg = Data_Dir + "\Ste_Jnt_Lst.dat"
            ' Unlike the branch above, "なし" is added even when the file is missing.
            List_mas.Items.Add("なし")

            If Len(Trim(Wmsg)) > 0 Then
                If Len(Dir(Wmsg)) > 0 Then
                    If FileLen(Wmsg) > 0 Then
                        FileOpen(1, Wmsg, OpenMode.Input)
                        Dim ncol As Short = 30
                        Dim Wstr1(ncol) As Object, Wstr As String
                        Wstr = ""
                        Do Until EOF(1) = True
                            Wstr = LineInput(1)
                            ReDim Wstr1(ncol)
                            Call Line_Analysis_IO(Wstr, Wstr1, ncol)
                            If Len(Trim(Wstr1(1))) > 0 Then
                                Dim Fig_nm As String = Wstr1(1) & "___" & Wstr1(2)
                                List_mas.Items.Add(Fig_nm)

                            End If
                        Loop
                        FileClose(1)
                    End If
                End If
            End If

        ElseIf InStr(1, Tool_pos, "_pos") <> 0 Then
            List_mas.Items.Add("LRUD")
            List_mas.Items.Add("LRD")

        ElseIf InStr(1, Tool_pos, "Cbe_hyo") <> 0 Then
            Wmsg = Data_Dir + "\mas_koz_Else.dat"
            If Len(Trim(Wmsg)) > 0 Then
                If Len(Dir(Wmsg)) > 0 Then
                    If FileLen(Wmsg) > 0 Then
                        FileOpen(1, Wmsg, OpenMode.Input)
                        Dim ncol As Short = 20
                        Dim Wstr1(ncol) As Object, Wstr As String
                        Wstr = ""
                        Do Until EOF(1) = True
                            Wstr = LineInput(1)
                            ReDim Wstr1(ncol)
                            Call Line_Analysis_IO(Wstr, Wstr1, ncol)

                            ' InStr gives a position or 0, so the Or is nonzero when field 10
                            ' contains either text.
                            If InStr(1, Wstr1(10), "防錆塗装") Or InStr(1, Wstr1(10), "めっき") Then
                                ' The entry joins fields 2, 4, 5 and 6 with "___", and the click
                                ' handler stores it whole.
                                Dim Fig_nm As String = Wstr1(2) & "___" & Wstr1(4) & "___" & Wstr1(5) & "___" & Wstr1(6)
                                List_mas.Items.Add(Fig_nm)

                            End If
                        Loop
                        FileClose(1)
                    End If
                End If
            End If

        ElseIf InStr(1, Tool_pos, "Cbe_tai") <> 0 Or InStr(1, Tool_pos, "Cbe_ten") <> 0 Then
            ' Reads the same file as the branch above but keeps rows whose field 10 contains a
            ' different text.
            Wmsg = Data_Dir + "\mas_koz_Else.dat"
            List_mas.Items.Add("なし")

            If Len(Trim(Wmsg)) > 0 Then
                If Len(Dir(Wmsg)) > 0 Then
                    If FileLen(Wmsg) > 0 Then
                        FileOpen(1, Wmsg, OpenMode.Input)
                        Dim ncol As Short = 20
                        Dim Wstr1(ncol) As Object, Wstr As String
                        Wstr = ""
                        Do Until EOF(1) = True
                            Wstr = LineInput(1)
                            ReDim Wstr1(ncol)
                            Call Line_Analysis_IO(Wstr, Wstr1, ncol)

                            If InStr(1, Wstr1(10), "耐火被覆") Then
                                Dim Fig_nm As String = Wstr1(2) & "___" & Wstr1(4) & "___" & Wstr1(5) & "___" & Wstr1(6)
                                List_mas.Items.Add(Fig_nm)

                            End If
                        Loop
                        FileClose(1)
                    End If
                End If
            End If

        ElseIf InStr(1, Tool_pos, "Cbe") <> 0 Then
            ' Columns 0, 8 and 9 list Gir rows, and column 6 lists Gmas rows; any other column
            ' leaves the list empty.
            If Grid_Cbe_Cell_X = 0 Or Grid_Cbe_Cell_X = 8 Or Grid_Cbe_Cell_X = 9 Then  'Master File ”form” に該当する行を取り出す
                ' The bound is inclusive, so index Gir_n is read too.
                For Mjx = 0 To Gir_n
                    If Len(Trim(Gir_fu(Mjx))) > 0 Then
                        ' Only kinds "RC" and "S" are listed; rows of other kinds are skipped.
                        If Gir_kz(Mjx) = "RC" Then
                            ' The name is passed through FixStr with width 10 because the click
                            ' handler reads back only the first 10 characters.
                            T1 = FixStr(Trim(Gir_fu(Mjx)), 10)
                            T2 = FixStr(Trim(Gir_bb(Mjx)), 4)
                            T3 = FixStr(Trim(Gir_dd(Mjx)), 4)
                            ' Gives the name, then width "×" depth.
                            Dim Fig_nm As String = T1 + T2 + "×" + T3

                            List_mas.Items.Add(Fig_nm)

                        ElseIf Gir_kz(Mjx) = "S" Then
                            T1 = FixStr(Trim(Gir_fu(Mjx)), 10)
                            Dim Fig_nm As String = T1 + Gir_ste(Mjx)
                            List_mas.Items.Add(Fig_nm)
                        End If
                    End If
                Next Mjx

            ElseIf Grid_Cbe_Cell_X = 6 Then  'Master File ”form” に該当する行を取り出す

                For Mjx = 0 To Gmas_n
                    If Len(Trim(Gmas_fu(Mjx))) > 0 Then
                        T1 = FixStr(Trim(Gmas_fu(Mjx)), 10)
                        T6 = FixStr(Trim(Gmas_ps(Mjx)), 4)
                        ' A blank Gmas_ps is replaced by two full-width spaces.
                        If Len(Trim(Gmas_ps(Mjx))) <= 0 Then
                            T6 = "　　"
                        End If
                        T2 = FixStr(Trim(Gmas_bb(Mjx)), 4)
                        T3 = FixStr(Trim(Gmas_dd(Mjx)), 4)
                        Dim Fig_nm As String = T1 + T6 + " W" + T2 + " H" + T3
                        List_mas.Items.Add(Fig_nm)
                    End If
                Next Mjx
            End If
        ElseIf InStr(1, Tool_pos, "Slb") <> 0 Then
            ' Column 0 lists Slb rows and column 5 lists Cig rows, each with the name in the first
            ' 10 characters.
            If Grid_Slb_Cell_X = 0 Then
                For Mjx = 0 To Slb_n
                    If Len(Trim(Slb_fu(Mjx))) > 0 Then
                        T1 = FixStr(Trim(Slb_fu(Mjx)), 10)
                        T2 = FixStr(Trim(Slb_at(Mjx)), 5)
                        Dim Fig_nm As String = T1 + T2
                        List_mas.Items.Add(Fig_nm)

                    End If
                Next Mjx
            ElseIf Grid_Slb_Cell_X = 5 Then
                For Mjx = 0 To Cig_n
                    If Len(Trim(Cig_fu(Mjx))) > 0 Then
                        T1 = FixStr(Trim(Cig_fu(Mjx)), 10)
                        Dim Fig_nm As String = T1 + Cig_nm(Mjx)
                        List_mas.Items.Add(Fig_nm)

                    End If
                Next Mjx
            End If

        End If

    End Sub

    Private Sub List_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_mas.Click
        ' Clicking empty space gives index -1, and nothing is done.
        If List_mas.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim Wstr As String
        Wstr = Trim(List_mas.Items(List_mas.SelectedIndex))
        ' For "Cbe" and "Slb" entries, the first 10 characters hold the name written by
        ' Set_List_master.
        Dim Wstr1 As String = Trim(Strings.Left(List_mas.Items(List_mas.SelectedIndex), 10))
        Dim ix As Integer = List_mas.SelectedIndex
        ' Blank entries are ignored, so Put_data is not called for them.
        If Len(Trim(Wstr)) > 0 Then
            If InStr(1, Tool_pos, "Cbe_sig") <> 0 Or InStr(1, Tool_pos, "Cbe_jnt") <> 0 Then

                Dim Wstr3 As String = Wstr
                ' Keeps only field 1, e.g. "P1___base" becomes "P1"; fixed entries without "___"
                ' are stored whole.
                Dim p As Integer = InStr(1, Wstr, "___")
                If p > 0 Then
                    Wstr3 = Mid(Wstr, 1, p - 1)
                End If
                DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value = Wstr3
            ElseIf InStr(1, Tool_pos, "Cbe_hyo") <> 0 Or InStr(1, Tool_pos, "Cbe_tai") <> 0 Or InStr(1, Tool_pos, "Cbe_ten") <> 0 Then
                DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value = Wstr
            ElseIf Tool_pos = "Cbe" Then
                DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value = Wstr1
            ElseIf Tool_pos = "Slb" Then
                DataGridView_Slb.Item(Grid_Slb_Cell_X, Grid_Slb_Cell_Y).Value = Wstr1


            End If
            ' Runs after any non-blank pick once the cell has been written.
            Call Put_data()
        End If

    End Sub

End Class
