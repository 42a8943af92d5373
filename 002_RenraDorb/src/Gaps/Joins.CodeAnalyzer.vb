' What CodeAnalyzer's geodesy module (ReferenceManager, the copy of IconOptions) and its comparer use under other
' names: SolutionDictionary.eo is the global module's licence flag, ActionSerializer.DeleteStub the licence check
' IconOptions calls as ClientEventArgs.NavigateCondition, and ProcessStream the activation dialog IconOptions opens
' at the same place (ConditionContext). ClientToken is the node the comparer orders; the type of its cl member
' (a record with lineInitialized) is declared in no part, so it is late-bound.

Partial Friend Class SolutionDictionary
    Friend Shared Property eo As Boolean
        Get
            Return AssemblySet.eo
        End Get
        Set(ByVal value As Boolean)
            AssemblySet.eo = value
        End Set
    End Property
End Class

Partial Friend Class ActionSerializer
    Friend Shared Function DeleteStub() As Boolean
        Return ClientEventArgs.NavigateCondition()
    End Function
End Class

Friend Class ProcessStream
    Inherits ConditionContext
End Class

Partial Public Class ClientToken
    Public cl As Object
End Class
