''' <summary>
''' Each method passes CS_X, CS_Y and UNO to the DeploymentInvoker method of the same name and
''' returns its result unchanged.
''' </summary>
Public Class Image

    Public Function ReduceProject(ByVal CS_X As Double, ByVal CS_Y As Double, ByVal UNO As Integer) As Double
        Return DeploymentInvoker.ReduceProject(CS_X, CS_Y, UNO)
    End Function

    Public Function OrderBookmark(ByVal CS_X As Double, ByVal CS_Y As Double, ByVal UNO As Integer) As Double
        Return DeploymentInvoker.OrderBookmark(CS_X, CS_Y, UNO)
    End Function

    Public Function UnregisterProject(ByVal CS_X As Double, ByVal CS_Y As Double, ByVal UNO As Integer) As Double
        Return DeploymentInvoker.UnregisterProject(CS_X, CS_Y, UNO)
    End Function

    Public Function DisposeAspect(ByVal CS_X As Double, ByVal CS_Y As Double, ByVal UNO As Integer) As Double
        Return DeploymentInvoker.DisposeAspect(CS_X, CS_Y, UNO)
    End Function
End Class
