' Builds this Windows form: the constructor creates its controls through the designer's
' InitializeComponent, the fields hold per-instance text and grid-size defaults, and Dispose frees
' the designer components before disposing the base form.
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    Dim smsg As String = ""
    Dim master_Position As String = ""
    Dim Top_select As String = ""
    Dim Temp_Path_name_Header As String = ""
    Dim Grid1_Col_n As Short = 8
    Dim Grid1_Row_n As Short = 1
    Dim check_Top_no As String = ""
    Dim Grid101_Col_n As Short = 13
    Dim Search_Col_n As Short = 6
    Dim Grid201_Col_n As Short = 6
    Dim Grid201_Row_n As Short = 2
    Dim Grid301_Col_n As Short = 11
    Dim Grid501_Col_n As Short = 2

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' only when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
