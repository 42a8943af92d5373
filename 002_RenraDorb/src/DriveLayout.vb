' DriveLayout's two values that RegistryContext reads: no file sets them, so they read 0.

Partial Friend Class DriveLayout
    Friend Shared gc As Double
    Friend Shared gd As Double

End Class
