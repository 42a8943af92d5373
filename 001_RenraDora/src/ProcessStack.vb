''' <summary>
''' Declares an empty ReferenceContext class and a module holding a program-wide DirectoryProvider
''' slot and a path helper.
''' </summary>
Friend Class ReferenceContext
End Class

Friend Module ProcessStack

    Public lockInitialized As DirectoryProvider = Nothing

    Friend Function ReduceProject(ByVal path As String) As String
        ' The path is cut at a separator position. Two characters are tried in turn, and if
        ' neither is found, PackageAttribute supplies the position.
        Dim pos3 As Integer = CommandList.ReduceProject(path, ChrW(DriveQueue.ReduceProject(70428)))
        If pos3 = DriveQueue.ReduceProject(70432) Then _
                   pos3 = CommandList.ReduceProject(path, ChrW(DriveQueue.ReduceProject(70436)))
        If pos3 = DriveQueue.ReduceProject(70440) Then _
        pos3 = PackageAttribute.ReduceProject(path)
        Dim f As String = NetworkManager.ReduceProject(path, DriveQueue.ReduceProject(70444), pos3)
        Return f
    End Function


End Module
