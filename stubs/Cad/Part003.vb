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
#End If
