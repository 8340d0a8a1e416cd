' Panel that paints itself with double buffering and records every instance in a shared list of
' weak references. Each constructor runs the shared initialization call, creates a component
' container, registers the instance, then sets three control styles. Registration locks the shared
' list; when it is full, dead entries are compacted out and capacity is shrunk before the new
' entry is added.
Namespace Widgets
    Partial Friend Class WeakRefPanel
        Inherits Panel

        ''' <summary>
        ''' Shared by all instances and changed only inside AddWeakReference, under a lock on the
        ''' list itself.
        ''' </summary>
        Private Shared references As List(Of WeakReference)

        <DebuggerNonUserCode>
        Shared Sub New()
            EnsureInitialized()
            ' AddWeakReference locks on this list, so it must exist before any instance registers.
            references = New List(Of WeakReference)()
        End Sub

        <DebuggerNonUserCode>
        Private Shared Sub AddWeakReference(e As Object)
            SyncLock references
                ' Pruning runs only when the next Add would grow the list; for example, capacity 4
                ' with two live targets keeps 2, trims capacity to 2, then the Add grows it again.
                If CountOf(references) = CapacityOf(references) Then
                    ' index is the next write slot, so survivors move down and keep their order.
                    Dim index As Integer = 0
                    Dim last As Integer = CountOf(references) - 1
                    For i As Integer = 0 To last
                        Dim reference As WeakReference = references(i)
                        If IsTargetAlive(reference) Then
                            If i <> index Then
                                references(index) = references(i)
                            End If
                            index += 1
                        End If
                    Next
                    ' Drops the stale tail that compaction left behind.
                    RemoveWeakRange(references, index, CountOf(references) - index)
                    SetCapacity(references, CountOf(references))
                End If
                references.Add(New WeakReference(e))
            End SyncLock
        End Sub

        Public Sub New()
            EnsureInitialized()
            InitializeInstance(Me)
            RegisterReference(Me)
            ' Together these three styles route all painting through OnPaint onto a
            ' double-buffered surface.
            SetControlStyle(Me, ControlStyles.AllPaintingInWmPaint, True)
            SetControlStyle(Me, ControlStyles.OptimizedDoubleBuffer, True)
            SetControlStyle(Me, ControlStyles.UserPaint, True)
        End Sub

        Friend Shared Sub EnsureInitialized()
            Bootstrap.Bootstrapper.egq()
        End Sub

        ''' <summary>
        ''' These helpers cast their Object argument, so passing another type throws
        ''' InvalidCastException.
        ''' </summary>
        Friend Shared Function CountOf(e As Object) As Integer
            Return CType(e, List(Of WeakReference)).Count
        End Function

        Friend Shared Function CapacityOf(e As Object) As Integer
            Return CType(e, List(Of WeakReference)).Capacity
        End Function

        Friend Shared Function IsTargetAlive(e As Object) As Boolean
            Return CType(e, WeakReference).IsAlive
        End Function

        Friend Shared Sub RemoveWeakRange(e As Object, index As Integer, count As Integer)
            CType(e, List(Of WeakReference)).RemoveRange(index, count)
        End Sub

        Friend Shared Sub SetCapacity(e As Object, capacity As Integer)
            CType(e, List(Of WeakReference)).Capacity = capacity
        End Sub

        Friend Shared Sub RegisterReference(e As Object)
            AddWeakReference(e)
        End Sub

        Friend Shared Sub SetControlStyle(e As Object, style As ControlStyles, value As Boolean)
            CType(e, WeakRefPanel).SetStyle(style, value)
        End Sub

        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' The panel's designer part, as RenderPanel's InitializeComponent.
        ''' </summary>
        Friend Shared Sub InitializeInstance(ByVal panel As WeakRefPanel)
            panel.components = New System.ComponentModel.Container()
        End Sub

    End Class

End Namespace
