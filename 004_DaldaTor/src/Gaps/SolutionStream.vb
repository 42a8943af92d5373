' 004's constant tables: the strings that 002's DeviceSite reads and the numbers that 002's DirectorySet reads, each reached through 002's reader.
Namespace CyroLia.c
    Friend Module SolutionStream
        Friend Function BatchBuildCommand(ByVal index As Integer) As String
            Return RenraDor.b.DeviceSite.ConnectResourceString(index)
        End Function
    End Module

    Friend Module DirectorySet
        ' 002 declares its number reader Friend, so it is reached by name.
        Friend Function getIntItem(ByVal index As Integer) As Integer
            Return CInt(GetType(RenraDor.b.DeviceSite).Assembly.GetType("RenraDor.b.DirectorySet", True).GetMethod("getIntItem", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {index}))
        End Function
    End Module
End Namespace
