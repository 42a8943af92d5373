' ActionSite is 004's ResourceDictionary: the ordering of a selection that RegistryContext and ToolbarStream call it by is MatchBlockReferenceMssg (004's frmSaveXml calls the twin at the same place).

Partial Module ActionSite
    Public Function NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of Teigha.DatabaseServices.ObjectId)
        Return MatchBlockReferenceMssg(ids)
    End Function
End Module
