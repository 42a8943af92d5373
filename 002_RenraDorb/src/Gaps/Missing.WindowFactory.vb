' WindowFactory's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module WindowFactory
    Public Function NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal extra As Object) As Object
        Throw New NotSupportedException("WindowFactory.NavigateReference(ids, extra)")
    End Function
End Module
