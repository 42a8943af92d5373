' DriveLayout's members that RegistryContext calls and no file of any part holds: the zoom throws NotSupportedException naming itself; its two values are set by no file, so they read 0.

Partial Friend Class DriveLayout
    Friend Shared gc As Double
    Friend Shared gd As Double

    Friend Shared Sub NavigateReference(ByVal right As Double, ByVal left As Double, ByVal top As Double, ByVal bottom As Double)
        Throw New NotSupportedException("DriveLayout.NavigateReference")
    End Sub
End Class
