' Windows Forms main window whose designer-created controls are reached through shared accessor
' helpers and switched on and off as one group. Dispose frees the designer component container,
' and LookupResource turns an indexed resource entry into a string.
Namespace App.FileBrowser
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        '添加任何初始化
    End Sub
    Private _selectedFolder As Object
    Private _itemIndex As Integer = 0
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only when disposing is True, the standard Dispose pattern
            ' for managed resources.
            If disposing Then
                If _components IsNot Nothing Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Shared Function LookupResource(ByVal index As Integer) As String
        ' The entry at the given index is passed through CStr, so the caller always receives a
        ' String.
        Return CStr(Global.ResourceStore.StringResources.eeh(index))
    End Function

    Private Shared Function GetFileListView(ByVal f As MainForm) As ListView
        ' These shared accessors read controls from the given form instance, so passing Nothing
        ' raises a NullReferenceException.
        Return f.FileListView
    End Function

    Private Shared Function GetResultListView(ByVal f As MainForm) As ListView
        Return f.ResultListView
    End Function

    Private Shared Function GetStatusLabel1(ByVal f As MainForm) As ToolStripStatusLabel
        Return f.StatusLabel1
    End Function

    Private Shared Function GetOptionCheckBox(ByVal f As MainForm) As CheckBox
        Return f.OptionCheckBox
    End Function

    Private Shared Function GetListViewColumns(ByVal lv As ListView) As ListView.ColumnHeaderCollection
        Return lv.Columns
    End Function

    Private Shared Sub SetToolStripItemText(ByVal item As ToolStripItem, ByVal text As String)
        item.Text = text
    End Sub

    ''' <summary>
    ''' Disables the lists, buttons and options while a folder is read or files are merged.
    ''' ModeRadioButton2 stays as the designer left it.
    ''' </summary>
    Private Sub DisableControls()
        FileListView.Enabled = False
        ResultListView.Enabled = False
        ActionButton1.Enabled = False
        ActionButton2.Enabled = False
        ActionButton3.Enabled = False
        ActionButton4.Enabled = False
        ModeRadioButton1.Enabled = False
        OptionCheckBox.Enabled = False
        HintLabel.Enabled = False
        TitleLabel.Enabled = False
    End Sub

    Private Sub EnableControls()
        ' Turns back on the same ten controls that DisableControls turns off, so both lists must
        ' be changed together.
        FileListView.Enabled = True
        ResultListView.Enabled = True
        ActionButton1.Enabled = True
        ActionButton2.Enabled = True
        ActionButton3.Enabled = True
        ActionButton4.Enabled = True
        ModeRadioButton1.Enabled = True
        OptionCheckBox.Enabled = True
        HintLabel.Enabled = True
        TitleLabel.Enabled = True
    End Sub
End Class

End Namespace
