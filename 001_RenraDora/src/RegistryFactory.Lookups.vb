' RegistryFactory members whose body no file of the part holds: each throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module RegistryFactory

    Friend Function ReduceProject(ByVal name As String, ByVal setting As Object, Optional ByVal flag As Object = Nothing, Optional ByVal value As Object = Nothing) As Object
        Throw New NotSupportedException("RegistryFactory.ReduceProject(name, setting, ...): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As String) As List(Of StubTable)
        Throw New NotSupportedException("RegistryFactory.ReduceProject(name, rooms, search): its body is in no file of this part")
    End Function

    Friend Function OrderBookmark(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As Integer) As List(Of StubTable)
        Throw New NotSupportedException("RegistryFactory.OrderBookmark(name, rooms, search): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal segment As AssemblyScope, ByVal nextSegment As AssemblyScope, ByVal drawMode As Integer, ByVal values As List(Of Object), ByVal methods As List(Of MethodProvider), ByVal modeText As String) As ObjectId
        Throw New NotSupportedException("RegistryFactory.ReduceProject(segment, nextSegment, ...): its body is in no file of this part")
    End Function

End Module
