' NodeProvider hands on to WindowEditor, which no file of any part holds: its scalar members are StubSerializer's under another name; its AspectContext list members throw NotSupportedException naming themselves.

Partial Module WindowEditor
    Friend Function NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As Integer, ByVal Epsilon As Double) As Integer
        Throw New NotSupportedException("WindowEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByRef pt() As Double, ByVal ipt As Integer, ByVal dEpsilon As Double) As Integer
        Return StubSerializer.NavigateReference(pt, ipt, dEpsilon)
    End Function

    Friend Sub NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)
        Throw New NotSupportedException("WindowEditor.NavigateCondition")
    End Sub

    Friend Sub SearchServer(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)
        Throw New NotSupportedException("WindowEditor.SearchServer")
    End Sub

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
