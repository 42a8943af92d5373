' DeploymentLoader hands these on to ToolboxEditor; 004's ViewStack holds them, but they rest on point fields (x0/y0, Type, ParentObject) and settings slots whose places in this part are not known: each throws NotSupportedException naming itself.

Partial Module ToolboxEditor

    Friend Function NavigateCondition(ByRef arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal Count As Integer, ByRef bIsRenegadeEsri As Boolean, Optional ByVal Offset As Integer = 1, Optional ByVal LeaveGaps As Boolean = False) As Long
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByVal locPt As AspectContext, ByVal ptLeft As AspectContext, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function SearchServer(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal locPt As AspectContext) As Long
        Throw New NotSupportedException("ToolboxEditor.SearchServer")
    End Function

    Friend Sub NavigateCondition(ByVal vPt() As Double, ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Sub

    Friend Sub NavigateCondition(ByVal arr As System.Collections.Generic.List(Of Double), ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Sub

    Friend Function NavigateCondition(ByRef Val(,) As String) As String(,)
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function
End Module
