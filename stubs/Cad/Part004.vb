' Stand-in additions to the nanoCAD-style host API that part 004 calls and the core lacks (the real host API is not to be had).
#If NANO Then
Namespace Teigha.DatabaseServices
    Partial Public Class ObjectIdCollection
        ''' <summary>As the host's collection: adds the id and returns its index.</summary>
        Public Shadows Function Add(value As ObjectId) As Integer
            MyBase.Add(value)
            Return Count - 1
        End Function
    End Class
End Namespace

Namespace Teigha.Geometry
    Partial Public Class Point3dCollection
        ''' <summary>As the host's collection: adds the point and returns its index.</summary>
        Public Shadows Function Add(value As Point3d) As Integer
            MyBase.Add(value)
            Return Count - 1
        End Function
    End Class
End Namespace
#End If
