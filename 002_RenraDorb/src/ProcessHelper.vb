' ProcessHelper's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class ProcessHelper
    Friend Shared Sub NavigateCondition(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal startNumber As Integer, ByVal points As List(Of AspectContext), ByVal refLines As List(Of ReferenceDictionary), ByVal text As String)
        Throw New NotSupportedException("ProcessHelper.NavigateCondition")
    End Sub
End Class
