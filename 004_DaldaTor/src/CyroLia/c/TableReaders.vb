' 004's constant tables: the strings that 002's DeviceSite reads and the numbers that 002's DirectorySet reads, each reached through 002's reader.
Namespace CyroLia.c
    Friend Module SolutionStream
        Friend Function BatchBuildCommand(ByVal index As Integer) As String
            Return RenraDor.b.DeviceSite.ConnectResourceString(index)
        End Function
    End Module

    Friend Module DirectorySet
        Friend Function getIntItem(ByVal index As Integer) As Integer
            Return RenraDor.b.DirectorySet.getIntItem(index)
        End Function
    End Module
End Namespace
