' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class ReferenceToken
    Friend Shared Function ReduceProject() As List(Of RegistryOptions.QueueOptions)
        Return New List(Of RegistryOptions.QueueOptions)()
    End Function
End Class

Partial Class MemoryScope
    Friend Shared Function ReduceProject() As List(Of RegistryOptions.OutlineHelper)
        Return New List(Of RegistryOptions.OutlineHelper)()
    End Function
End Class
