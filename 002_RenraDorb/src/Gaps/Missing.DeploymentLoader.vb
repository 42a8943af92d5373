' DeploymentLoader's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class DeploymentLoader
    Public Sub NavigateReference(ByVal arr As List(Of Double), ByRef tarray() As ConfigStream, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As ConfigStream, ByVal ptLeft As ConfigStream)
        Throw New NotSupportedException("DeploymentLoader.NavigateReference")
    End Sub
End Class

Partial Public Class DeploymentLoader
    Public Function aag() As Integer
        Throw New NotSupportedException("DeploymentLoader.aag")
    End Function
End Class

Partial Public Class DeploymentLoader
    Public Function NavigateReference(ByVal locPt As ConfigStream, ByVal ptLeft As ConfigStream, ByVal points As List(Of ConfigStream), ByVal field As String) As Boolean
        Throw New NotSupportedException("DeploymentLoader.NavigateReference")
    End Function
End Class

Partial Public Class DeploymentLoader
    Public Function NavigateReference(ByVal points As List(Of ConfigStream), ByVal count As Integer, ByVal flag As Boolean, ByVal offset As Integer, ByVal leaveGaps As Boolean) As Long
        Throw New NotSupportedException("DeploymentLoader.NavigateReference")
    End Function
End Class
