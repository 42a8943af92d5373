' Members the other build's callers reach in MethodHelper under names its file does not declare: each hands the call on to this build's member of the same shape.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module MethodHelper

    ''' <summary>Same shape as QueueScope.ReduceProject(ids, selected, first, second), whose body no file holds.</summary>
    Public Sub FreeView(ByVal ids As List(Of ObjectId), ByVal selected As List(Of ObjectId), ByVal first As Integer, ByVal second As Boolean)
        QueueScope.ReduceProject(ids, selected, first, CInt(second))
    End Sub

End Module
