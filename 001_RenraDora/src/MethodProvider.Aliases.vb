' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Structure MethodProvider
    Friend Property bb As Object
        Get
            Return extraValue
        End Get
        Set(ByVal value As Object)
            extraValue = value
        End Set
    End Property

End Structure
