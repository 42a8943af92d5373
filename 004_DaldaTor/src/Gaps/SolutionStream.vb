' 004's string table: the same embedded table that 002's DeviceSite reads, reached through it.
Namespace CyroLia.c
    Friend Module SolutionStream
        Friend Function BatchBuildCommand(ByVal index As Integer) As String
            Return RenraDor.b.DeviceSite.ConnectResourceString(index)
        End Function
    End Module
End Namespace
