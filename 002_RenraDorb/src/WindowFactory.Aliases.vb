' WindowFactory's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Module WindowFactory
    Public Function NavigateReference(ByVal groupName As String) As Boolean
        Return AddGroup(groupName)
    End Function

    Public Sub NavigateReference(ByVal groupName As String, ByVal selectable As Boolean)
        SetGroupSelectable(groupName, selectable)
    End Sub

    Public Sub NavigateReference(ByVal groupName As String, ByVal entitiesInList As List(Of ObjectId), ByVal entityToAdd As ObjectId)
        MoveToGroup(groupName, entitiesInList, entityToAdd)
    End Sub

    Public Function acm(ByVal groupName As String) As List(Of ObjectId)
        Return GetGroupMembers(groupName)
    End Function
End Module

Partial Module WindowFactory
    Public Function acn(ByVal groupName As String) As ObjectId
        Return GetGroupId(groupName)
    End Function
End Module

Partial Module WindowFactory
    Public Sub NavigateReference(ByVal groupName As String, ByVal entitiesInList As List(Of ObjectId))
        MoveToGroup(groupName, entitiesInList)
    End Sub
End Module

Partial Module WindowFactory
    ' DockingPaneTable fills its group list from a parameterless call: the group names GetGroupNames gives.
    Public Function NavigateReference() As List(Of String)
        Return GetGroupNames()
    End Function
End Module

Partial Module WindowFactory
    ' ClientOptions hands its collected outline ids on once, where its twin reader (PageTable) calls BitmapTable's group builder.
    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        BitmapTable.NavigateCondition(ids)
    End Sub
End Module
