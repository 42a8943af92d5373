''' <summary>
''' Forwards every call unchanged to the same-named shared method on VectorContext and returns its
''' result, keeping no state of its own. ByRef arguments such as Position, Values, Headers, Param
''' and FirstValue are written by VectorContext and reach the caller through this layer.
''' </summary>
Public Class ComponentCollection



    Public Sub NavigateCondition(ByRef Position As Long, ByRef Values() As ServerSite, ByVal fName As String, ByVal Count As Integer)

        VectorContext.NavigateCondition(Position, Values, fName, Count)


    End Sub

    Public Function NavigateCondition(ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As ReferenceDictionary


        Return VectorContext.NavigateCondition(arr, x, y, W, h)

    End Function

    ''' <summary>
    ''' Differs from the next overload only by aColShown, which selects the VectorContext overload
    ''' that takes it.
    ''' </summary>
    Public Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal aColShown() As EditorLayout, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)

        VectorContext.NavigateCondition(Values, vCount, Headers, Param, aColShown, arr, majorOrder)
    End Sub

    Public Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)


        VectorContext.NavigateCondition(Values, vCount, Headers, Param, arr, majorOrder)

    End Sub

    ''' <summary>
    ''' This method and the three after it share one signature, a string grid in and a ByRef object
    ''' array out, and differ only in which VectorContext method they call.
    ''' </summary>
    Public Sub NavigateCondition(ByVal CompSource(,) As String, ByRef FirstValue() As Object)

        VectorContext.NavigateCondition(CompSource, FirstValue)
    End Sub


    Public Sub SearchServer(ByVal CompSource(,) As String, ByRef FirstValue() As Object)

        VectorContext.SearchServer(CompSource, FirstValue)
    End Sub


    Public Sub HideTreeNode(ByVal CompSource(,) As String, ByRef FirstValue() As Object)

        VectorContext.HideTreeNode(CompSource, FirstValue)
    End Sub


    Public Sub PublishConnection(ByVal CompSource(,) As String, ByRef FirstValue() As Object)

        VectorContext.PublishConnection(CompSource, FirstValue)
    End Sub

End Class
