' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Structure MenuItemSerializer
    Friend Property bo As Object
        Get
            Return Value
        End Get
        Set(ByVal value As Object)
            Me.Value = value
        End Set
    End Property

End Structure
