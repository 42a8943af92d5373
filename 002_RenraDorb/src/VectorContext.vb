' VectorContext's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module VectorContext
    Friend Sub NavigateCondition(ByRef Position As Long, ByRef Values() As ServerSite, ByVal fName As String, ByVal Count As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Function NavigateCondition(ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As ReferenceDictionary
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Function

    Friend Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal aColShown() As EditorLayout, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub NavigateCondition(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub SearchServer(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.SearchServer")
    End Sub

    Friend Sub HideTreeNode(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.HideTreeNode")
    End Sub

    Friend Sub PublishConnection(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.PublishConnection")
    End Sub
End Module
