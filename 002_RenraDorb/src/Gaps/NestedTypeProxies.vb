' Proxies whose types are nested in the part's own forms (they join the build with their form).

Partial Friend Class PathAttribute
    Friend Shared Function NavigateReference() As List(Of ToolbarStream.ConnectionService)
        Return New List(Of ToolbarStream.ConnectionService)()
    End Function
End Class
