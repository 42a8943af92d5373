' Stand-in for the CAD host's graphics interface (the real host API is not to be had): there is
' no screen here, so what a jig draws is taken and dropped.
#If ACAD Then
Imports Autodesk.AutoCAD.Geometry
Namespace Autodesk.AutoCAD.GraphicsInterface
#Else
Imports Teigha.Geometry
Namespace Teigha.GraphicsInterface
#End If
    Partial Public MustInherit Class Drawable
    End Class

    Partial Public Class WorldGeometry
        Public Function Draw(value As Drawable) As Boolean
            Return True
        End Function
        Public Function Draw(value As Object) As Boolean
            Return True
        End Function
        Public Function Polyline(points As Point3dCollection, normal As Vector3d, subEntityMarker As IntPtr) As Boolean
            Return True
        End Function
        Public Function Polygon(points As Point3dCollection) As Boolean
            Return True
        End Function
        Public Function Circle(center As Point3d, radius As Double, normal As Vector3d) As Boolean
            Return True
        End Function
        Public Function Text(position As Point3d, normal As Vector3d, direction As Vector3d, height As Double, width As Double, oblique As Double, message As String) As Boolean
            Return True
        End Function
    End Class

    Partial Public Class SubEntityTraits
        Public Property Color As Short
        Public Property LineWeight As Integer
    End Class

    Partial Public Class WorldDraw
        Public ReadOnly Property Geometry As New WorldGeometry
        Public ReadOnly Property RawGeometry As WorldGeometry
            Get
                Return Geometry
            End Get
        End Property
        Public ReadOnly Property SubEntityTraits As New SubEntityTraits
        Public ReadOnly Property RegenAbort As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsDragging As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Partial Public Class ViewportDraw
        Public ReadOnly Property Geometry As New WorldGeometry
        Public ReadOnly Property SubEntityTraits As New SubEntityTraits
    End Class
End Namespace
