' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmMegPlanParameter
    Friend Property qs As System.Windows.Rect
        Get
            Return BorderText
        End Get
        Set(ByVal value As System.Windows.Rect)
            BorderText = value
        End Set
    End Property

End Class
