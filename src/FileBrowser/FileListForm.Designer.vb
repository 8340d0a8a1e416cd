Namespace FileBrowser
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FileListForm
    Inherits System.Windows.Forms.Form

    Private _resource As Object

    Private _selectedFolder As Object
    Private _fileCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
