' ComponentCollection's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class ComponentCollection
    Public Function NavigateReference(ByVal arr As List(Of MenuItemDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As MenuItemDictionary
        Throw New NotSupportedException("ComponentCollection.NavigateReference")
    End Function
End Class
