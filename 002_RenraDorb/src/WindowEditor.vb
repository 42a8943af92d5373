' NodeProvider hands on to WindowEditor, which no file of any part holds: its members are StubSerializer's under another name; for the AspectContext lists the points go over to StubSerializer's ConfigStream twins field by field and come back the same way.

Partial Module WindowEditor
    Friend Function NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As Integer, ByVal Epsilon As Double) As Integer
        Dim points As List(Of ConfigStream) = ToConfigStreams(arr)
        NavigateCondition = StubSerializer.NavigateReference(points, Point, Epsilon)
        arr = ToAspectContexts(points)
    End Function

    Friend Function NavigateCondition(ByRef pt() As Double, ByVal ipt As Integer, ByVal dEpsilon As Double) As Integer
        Return StubSerializer.NavigateReference(pt, ipt, dEpsilon)
    End Function

    Friend Sub NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)
        Dim points As List(Of ConfigStream) = ToConfigStreams(arr)
        StubSerializer.NavigateReference(points, iStart, iEnd)
        arr = ToAspectContexts(points)
    End Sub

    Friend Sub SearchServer(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)
        Dim points As List(Of ConfigStream) = ToConfigStreams(arr)
        StubSerializer.CloseToolbox(points, iStart, iEnd)
        arr = ToAspectContexts(points)
    End Sub

    Private Function ToConfigStreams(ByVal arr As List(Of AspectContext)) As List(Of ConfigStream)
        If arr Is Nothing Then Return Nothing
        Return arr.Select(Function(p) New ConfigStream With {.pathPosition = p.pathHeader, .variableToken = p.uriLength, .uriCache = p.messageEnabled, .containerSet = p.line, .syncObjectHeader = p.lockSet, .g = p.g, .h = p.h, .i = p.i, .j = p.j, .k = p.k, .l = p.l, .m = p.m, .n = p.n, .p = p.p}).ToList()
    End Function

    Private Function ToAspectContexts(ByVal arr As List(Of ConfigStream)) As List(Of AspectContext)
        If arr Is Nothing Then Return Nothing
        Return arr.Select(Function(p) New AspectContext With {.pathHeader = p.pathPosition, .uriLength = p.variableToken, .messageEnabled = p.uriCache, .line = p.containerSet, .lockSet = p.syncObjectHeader, .g = p.g, .h = p.h, .i = p.i, .j = p.j, .k = p.k, .l = p.l, .m = p.m, .n = p.n, .p = p.p}).ToList()
    End Function

    Friend Function NavigateCondition(ByVal aValue As Double, ByVal Radix As Integer) As String
        Return StubSerializer.NavigateReference(aValue, Radix)
    End Function

    Friend Function aat(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal Y2 As Double) As Double
        Return StubSerializer.aap(x1, Y1, x2, Y2)
    End Function

    Friend Function NavigateCondition(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal Y2 As Double) As Decimal
        Return StubSerializer.NavigateReference(x1, Y1, x2, Y2)
    End Function
End Module
