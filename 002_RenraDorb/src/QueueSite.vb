' QueueSite's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module QueueSite
    Friend Function CompositeParam(ByVal _DrawingExtmax As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.CompositeParam")
    End Function

    Friend Function MovingParam(ByVal DiskCountWid As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.MovingParam")
    End Function

    Friend Function BoxPosition(ByVal movingParamVel As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.BoxPosition")
    End Function

    Friend Function BoxSize(ByVal compositeParamOffset As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.BoxSize")
    End Function
End Module
