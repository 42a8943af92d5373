' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class DirectoryProvider
    Friend Property fu As List(Of String)
        Get
            Return textLog
        End Get
        Set(ByVal value As List(Of String))
            textLog = value
        End Set
    End Property

End Class

Partial Public Class DirectoryProvider
    Friend Function acp(ByVal entityId As ObjectId) As List(Of Object)
        Return EntityStack(entityId)
    End Function
End Class
