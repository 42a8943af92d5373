' What CodeAnalyzer's geodesy module (and ViewDesigner) (ReferenceManager, the copy of IconOptions) and its comparer use under other
' names: SolutionDictionary.eo is the global module's licence flag, ActionSerializer.DeleteStub the licence check
' IconOptions calls as ClientEventArgs.NavigateCondition, and ProcessStream the activation dialog IconOptions opens
' at the same place (ConditionContext). ClientToken is the node the comparer orders; the type of its cl member
' (a record with lineInitialized) is declared in no part, so it is late-bound.

Partial Friend Class SolutionDictionary
    ' ViewDesigner's folder choice reads the global module's ek under the same name.
    Friend Shared Property ek As Boolean
        Get
            Return AssemblySet.ek
        End Get
        Set(ByVal value As Boolean)
            AssemblySet.ek = value
        End Set
    End Property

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

Partial Friend Class SolutionDictionary
    ' CommandEventArgs reads the global module's ep (the parameter names) under the same name.
    Friend Shared ReadOnly Property ep As String()
        Get
            Return AssemblySet.ep
        End Get
    End Property
End Class

' CommandEventArgs looks a group up and lists its members by the names BitmapTable gives them (acn is the same
' name): the group search and the member list.
Partial Friend Class RegistryHelper
    Friend Shared Function DeleteStub(ByVal groupName As String) As Boolean
        Return BitmapTable.NavigateCondition(groupName)
    End Function

    Friend Shared Function acn(ByVal groupName As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Return BitmapTable.acn(groupName)
    End Function
End Class
