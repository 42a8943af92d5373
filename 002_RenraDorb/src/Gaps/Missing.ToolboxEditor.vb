' DeploymentLoader hands these on to ToolboxEditor, which holds them under no name (its overloads take other types): each throws NotSupportedException naming itself.

Partial Module ToolboxEditor
    Friend Function NavigateCondition(ByVal vFirstPt() As Object, ByVal key As String) As Boolean
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByVal vPt() As Double, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByVal key As String, ByVal handle As String) As Long
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function SearchServer(ByVal key As String, ByVal range As String) As Long
        Throw New NotSupportedException("ToolboxEditor.SearchServer")
    End Function

    Friend Function NavigateCondition(ByRef arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal Count As Integer, ByRef bIsRenegadeEsri As Boolean, Optional ByVal Offset As Integer = 1, Optional ByVal LeaveGaps As Boolean = False) As Long
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext)) As Long
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByVal locPt As AspectContext, ByVal ptLeft As AspectContext, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function aay(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As AspectContext) As Long
        Throw New NotSupportedException("ToolboxEditor.aay")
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

    Friend Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal locator As Long) As Boolean
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function

    Friend Function NavigateCondition(ByRef Val(,) As String) As String(,)
        Throw New NotSupportedException("ToolboxEditor.NavigateCondition")
    End Function
End Module
