' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class AssistantManager
    Friend Property hc As StubTable
        Get
            Return nodeTable
        End Get
        Set(ByVal value As StubTable)
            nodeTable = value
        End Set
    End Property

    Friend Property hd As List(Of Integer)
        Get
            Return debugOptions
        End Get
        Set(ByVal value As List(Of Integer))
            debugOptions = value
        End Set
    End Property

End Class
