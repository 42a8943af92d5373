' FormFactory's members that the files call and no file of any part holds: the two number shifts of the numbering run written from 004's DiskScope (AspectContext fields as ToolboxEditor's: number j, type g, renamed n, modified p); the rest each throws NotSupportedException naming itself.

Partial Friend Class FormFactory
    Friend Shared Function NavigateCondition(ByVal funcSets As List(Of FunctionSet), ByVal item As Object) As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Function NavigateCondition(ByVal points As List(Of AspectContext)) As Integer
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Sub NavigateCondition(ByVal item As AspectContext)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Sub

    Friend Shared Function NavigateCondition() As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    ''' <summary>
    ''' Adds 1 to the digits of every unmodified (p) label that is not a plain number, of type mode
    ''' and numbered tag or more, behind string 3104, and marks it renamed (n) (004's DiskScope.ShiftIntroNumbers).
    ''' </summary>
    Friend Shared Sub NavigateCondition(ByVal points As List(Of AspectContext), ByVal tag As String, ByVal mode As Long)
        Dim pt As AspectContext
        For i As Integer = 0 To points.Count - 1
            pt = points(i)
            If pt.p Then Continue For
            If ToolboxEditor.aaz(pt.j) = 0 And pt.g = mode And ToolboxEditor.NavigateCondition(pt.j) >= CLng(tag) Then
                pt.j = DeviceSite.NavigateReference(3104) + (ToolboxEditor.NavigateCondition(pt.j) + 1).ToString
                pt.n = True
                points(i) = pt
            End If
        Next
    End Sub

    Friend Shared Function SearchServer(ByVal points As List(Of AspectContext), ByVal item As AspectContext) As Long
        Throw New NotSupportedException("FormFactory.SearchServer")
    End Function

    ''' <summary>
    ''' Adds 1 to every unmodified (p) plain number of type mode (types 0 and 1 count as one) that is
    ''' number or more, and marks it renamed (n) (004's DiskScope.ShiftPointNumbers).
    ''' </summary>
    Friend Shared Sub SearchServer(ByVal points As List(Of AspectContext), ByVal number As Long, ByVal mode As Integer)
        Dim pt As AspectContext
        For i As Integer = 0 To points.Count - 1
            pt = points(i)
            If pt.p Then Continue For
            If (pt.g = mode Or mode = 0 And pt.g = 1 Or mode = 1 And pt.g = 0) _
                And ToolboxEditor.NavigateCondition(pt.j) >= number And Not (ToolboxEditor.aaz(pt.j) = 0) Then
                pt.j = (ToolboxEditor.NavigateCondition(pt.j) + 1).ToString
                pt.n = True
                points(i) = pt
            End If
        Next
    End Sub
End Class

