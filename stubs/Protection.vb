' Stand-in for the protection runtime that a protection tool put into the other build of the
' program; that runtime can't be had. The strings it hid stay hidden: eeh gives an empty string
' for every id, and the start-up hooks do nothing.
Namespace ResourceStore
    Public Class StringResources
        Public Shared Function eeh(ByVal id As Integer) As String
            Return ""
        End Function
    End Class
End Namespace

Namespace ak
    Public Class LibraryInitializer
        Public Shared Sub kLjw4iIsCLsZtxc4lksN0j()
        End Sub
    End Class
End Namespace

Namespace aj
    Public Class TokenResolver
        Public Shared Function egt(ByVal token As Integer) As RuntimeTypeHandle
            Return GetType(TokenResolver).TypeHandle
        End Function
    End Class
End Namespace

Namespace Bootstrap
    Public Class Bootstrapper
        Public Shared Sub egq()
        End Sub
    End Class
End Namespace
