' DatabaseStack's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module DatabaseStack
    Public Function Prepare() As Boolean
        Throw New NotSupportedException("DatabaseStack.Prepare")
    End Function
End Module

Partial Module DatabaseStack
    Public Function NavigateReference(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of ConfigStream)
        Throw New NotSupportedException("DatabaseStack.NavigateReference")
    End Function
End Module
