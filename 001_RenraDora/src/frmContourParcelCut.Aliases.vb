' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmContourParcelCut
    Friend Property hy As StubTable
        Get
            Return pointTable
        End Get
        Set(ByVal value As StubTable)
            pointTable = value
        End Set
    End Property

    Friend Property hz As List(Of Integer)
        Get
            Return selectedIndexes
        End Get
        Set(ByVal value As List(Of Integer))
            selectedIndexes = value
        End Set
    End Property

End Class
