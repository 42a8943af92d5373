' ComponentCollection's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Public Class ComponentCollection
    Public Function NavigateReference(ByVal arr As List(Of MenuItemDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As MenuItemDictionary
        Throw New NotSupportedException("ComponentCollection.NavigateReference")
    End Function
End Class

Partial Public Class ComponentCollection
    ' ClientOptions' CSV reader hands its records over as PartitionContext; the reader the class holds takes ServerSite records.
    Public Sub NavigateReference(ByRef Position As Long, ByRef Values() As PartitionContext, ByVal fName As String, ByVal Count As Integer)
        Throw New NotSupportedException("ComponentCollection.NavigateReference(PartitionContext())")
    End Sub
End Class
