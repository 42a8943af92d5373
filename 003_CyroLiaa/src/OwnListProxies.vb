' Proxies for framework members on lists of the part's own types.

Friend Class DriveDictionary
    Friend Shared Function ReduceProject() As List(Of WindowSite)
        Return New List(Of WindowSite)()
    End Function
End Class

Partial Class SolutionTokenDatabaseLayout
    Friend Shared Function ReduceProject() As List(Of NodeDictionary.AssistantType)
        Return New List(Of NodeDictionary.AssistantType)()
    End Function
End Class

Partial Class StubDatabaseLayout
    Friend Shared Function ReduceProject() As List(Of NodeDictionary.DialogConverter)
        Return New List(Of NodeDictionary.DialogConverter)()
    End Function
End Class
