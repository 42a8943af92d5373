' DriveLayout's host version (major, minor) that the files test: no file sets them, so they read 0.

Partial Friend Class DriveLayout
    Friend Shared VersionMajor As Double
    Friend Shared VersionMinor As Double

End Class
