' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module RegistryOptions
    Partial Friend Class QueueOptions
        Friend Property jd As Double
            Get
                Return distance
            End Get
            Set(ByVal value As Double)
                distance = value
            End Set
        End Property

        Friend Property je As Integer
            Get
                Return Index
            End Get
            Set(ByVal value As Integer)
                Index = value
            End Set
        End Property

    End Class
End Module
