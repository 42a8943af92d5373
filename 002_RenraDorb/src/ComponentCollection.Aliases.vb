' ComponentCollection's members under the names the files call them by (AssemblySet.ej).

Partial Public Class ComponentCollection
    Public Sub NavigateReference(ByRef Position As Long, ByRef Values() As ServerSite, ByVal fName As String, ByVal Count As Integer)
        NavigateCondition(Position, Values, fName, Count)
    End Sub

    Public Function NavigateReference(ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As ReferenceDictionary
        Return NavigateCondition(arr, x, y, W, h)
    End Function
End Class
