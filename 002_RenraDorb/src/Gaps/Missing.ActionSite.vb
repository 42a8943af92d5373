' ActionSite's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module ActionSite
    Public Function NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ActionSite.NavigateReference")
    End Function
End Module
