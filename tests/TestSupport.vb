' Test helpers: a temporary current directory with work, master and common folders and a
' Kankyou_ca.dat naming them, and an answerer for the message boxes the program shows.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TestFolder
    Public ReadOnly Root As String
    Public ReadOnly Work As String
    Public ReadOnly Master As String
    Public ReadOnly Common As String
    Public ReadOnly Editor As String

    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(d.FullName, "src", "EsPro2017.vbproj"))
                d = d.Parent
            Loop
            Return d.FullName
        End Get
    End Property

    ''' <summary>Makes the folders, copies the sample masters and writes Kankyou_ca.dat;
    ''' projects are folders made under Work, the first of them selected.</summary>
    Public Sub New(ParamArray projects As String())
        For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        Root = Path.Combine(Path.GetTempPath(), "espro-" & Guid.NewGuid().ToString("N"))
        Work = Path.Combine(Root, "work")
        Master = Path.Combine(Root, "master")
        Common = Path.Combine(Root, "common")
        Editor = Path.Combine(RepoRoot, "stubs", "text-editor")
        Directory.CreateDirectory(Work)
        Directory.CreateDirectory(Common)
        CopyTree(Path.Combine(RepoRoot, "src", "Sample", "Master"), Master)
        CopyTree(Path.Combine(RepoRoot, "src", "Sample", "Common"), Common)
        For Each p In projects
            Directory.CreateDirectory(Path.Combine(Work, p))
        Next
        Dim sel = If(projects.Length > 0, Work & "\" & projects(0), "")
        File.WriteAllLines(Path.Combine(Root, "Kankyou_ca.dat"), {
            "作業フォルダー|" & Work, "データフォルダー|" & sel, "マスターフォルダー|" & Master,
            "共通データフォルダー|" & Common, "テキストエディター|" & Editor, "ＤＸＦフォルダー|" & Root})
        Directory.SetCurrentDirectory(Root)
    End Sub

    Public Shared Sub CopyTree(src As String, dst As String)
        Directory.CreateDirectory(dst)
        If Not Directory.Exists(src) Then Return
        For Each f In Directory.GetFiles(src)
            File.Copy(f, Path.Combine(dst, Path.GetFileName(f)), True)
        Next
        For Each d In Directory.GetDirectories(src)
            CopyTree(d, Path.Combine(dst, Path.GetFileName(d)))
        Next
    End Sub

    Public Function InWork(ParamArray parts As String()) As String
        Return Path.Combine({Work}.Concat(parts).ToArray())
    End Function
End Class

''' <summary>Answers every message box the program shows, as a user pressing the button
''' of Answer (or the only button), and keeps their texts.</summary>
Public Module Dialogs
    Public Answer As DialogResult = DialogResult.Yes
    Public ReadOnly Texts As New List(Of String)
    Private WithEvents Clock As Timer
    Private ClockThread As Integer = -1

    Public Sub Start(Optional reply As DialogResult = DialogResult.Yes)
        Answer = reply
        Texts.Clear()
        If ClockThread <> Threading.Thread.CurrentThread.ManagedThreadId Then
            Clock = New Timer With {.Interval = 30}
            Clock.Start()
            ClockThread = Threading.Thread.CurrentThread.ManagedThreadId
        End If
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
            Dim buttons = f.Controls.OfType(Of Button)().ToList()
            Dim b = If(buttons.FirstOrDefault(Function(x) x.DialogResult = Answer OrElse x.Text = Answer.ToString()), buttons.First())
            b.PerformClick()
        Next
    End Sub

    Public Function Saw(part As String) As Boolean
        Return Texts.Any(Function(t) t IsNot Nothing AndAlso t.Contains(part))
    End Function
End Module

Public Module Ui
    ''' <summary>Calls a handler of a form by name, as its event would.</summary>
    Public Function Raise(target As Object, name As String, ParamArray args As Object()) As Object
        Dim m = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>Types text into a grid cell and ends the edit, as a user does.</summary>
    Public Sub Type(g As DataGridView, row As Integer, col As Integer, text As String)
        g.CurrentCell = g.Item(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
    End Sub

    Public Function Cell(g As DataGridView, row As Integer, col As Integer) As DataGridViewCellEventArgs
        g.CurrentCell = g.Item(col, row)
        Return New DataGridViewCellEventArgs(col, row)
    End Function
End Module
