' Sets the form's starting field values, builds its controls through InitializeComponent on
' construction, and releases designer components when disposed.
Imports System.Windows.Forms.ListView
Imports System.Runtime.InteropServices
Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    Dim Taitol As String = "壁組"
    Dim List_no_Copy_fu As String = ""
    Dim smsg As String = ""
    Dim master_nam As String = ""
    Dim master_pos As Integer = 0
    Dim Tool_pos As String = ""
    Dim Grid_Opn_Col_n As Int16 = 16
    Dim Grid_Srt_Col_n As Int16 = 13

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True; the base Dispose sits in Finally so
        ' it still runs if releasing them throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
