' IconSerializer is the readable copy of QueueInfo (the icon database reader); the part builds this copy. Its
' licence test reads the global module's flag (isAdmin is AssemblySet.eo, Is_Admin the licence check QueueInfo
' calls as ClientEventArgs.NavigateCondition at the same places), and Is_Empty_String2 is the empty-text test
' its name and call site state.

Partial Module IconSerializer
    Private ReadOnly Property isAdmin As Boolean
        Get
            Return AssemblySet.eo
        End Get
    End Property

    Private Function Is_Admin() As Boolean
        Return ClientEventArgs.NavigateCondition()
    End Function

    Private Function Is_Empty_String2(ByVal text As String) As Boolean
        Return String.IsNullOrEmpty(text)
    End Function
End Module
