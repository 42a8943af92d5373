' Stand-in additions to the AutoCAD-style host API that part 003 calls and the core lacks (the real host API is not to be had).
#If ACAD Then
Namespace Autodesk.AutoCAD.DatabaseServices
    Public NotInheritable Class SymbolUtilityServices
        Private Sub New()
        End Sub
        ''' <summary>The id of the model space block of the database.</summary>
        Public Shared Function GetBlockModelSpaceId(db As Database) As ObjectId
            Return db.BlockTable(BlockTableRecord.ModelSpace)
        End Function
    End Class
End Namespace
Namespace Autodesk.AutoCAD.Geometry
    Partial Public Class Point3dCollection
        ''' <summary>Adds the point and returns its index, as the host's collection does.</summary>
        Public Shadows Function Add(value As Point3d) As Integer
            MyBase.Add(value)
            Return Count - 1
        End Function
    End Class
End Namespace
#End If
