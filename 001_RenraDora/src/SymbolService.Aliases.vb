' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class SymbolService
    Friend Property kn As Boolean
        Get
            Return bolDoDuplicate
        End Get
        Set(ByVal value As Boolean)
            bolDoDuplicate = value
        End Set
    End Property

    Friend Property ko As Boolean
        Get
            Return bolAllReferences
        End Get
        Set(ByVal value As Boolean)
            bolAllReferences = value
        End Set
    End Property

    Friend Property kq As List(Of ObjectId)
        Get
            Return lstInsertsRenamed
        End Get
        Set(ByVal value As List(Of ObjectId))
            lstInsertsRenamed = value
        End Set
    End Property

    Friend Property kr As String
        Get
            Return strSelectMethod
        End Get
        Set(ByVal value As String)
            strSelectMethod = value
        End Set
    End Property

End Class
