' Proxies whose types are nested in the part's own forms.

Partial Friend Class PathAttribute
    Friend Shared Function NavigateReference() As List(Of ToolbarStream.ConnectionService)
        Return New List(Of ToolbarStream.ConnectionService)()
    End Function
End Class

' StoreStream places itself through the name its twin calls EditorType; the name resolves to the record type
' nested in the AssistantManager module.
Partial Module AssistantManager
    Partial Friend Class PcitureHelper
        Friend Shared Function NavigateCondition(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.hresult
            Return custom.PlaceObject()
        End Function
    End Class
End Module
