' Declares the form's WithEvents control fields and two shared helpers: one reads an indexed
' string resource, and one supplies a fixed color.
Namespace FileBrowser
Partial Class FileListForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Converts the entry at index in StringResources.eeh with CStr, so entries that are not
    ''' strings come back as text.
    ''' </summary>
    Private Shared Function GetString(ByVal index As Integer) As String
        Return CStr(Global.ResourceStore.StringResources.eeh(index))
    End Function

    ''' <summary>
    ''' Returns White on every call and reads no setting.
    ''' </summary>
    Private Shared Function GetThemeColor() As System.Drawing.Color
        Return System.Drawing.Color.White
    End Function
End Class
End Namespace
