' 004's block insert (DatabaseQueue, reached by frmGridRect's point lattice): the name is looked up in the block table first.
Imports System.IO
Imports System.Reflection
Imports DaldaTor
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Xunit

Namespace Part004
    Public Class BlockInserts
        <Fact>
        Public Sub ANameMissingFromTheBlockTableInsertsNothing()
            Dim file = Path.Combine(AppContext.BaseDirectory, "inserts004.txt")
            System.IO.File.WriteAllText(file, "BLOCK CROSS 0,0" & vbLf & "LINE -3,0 3,0" & vbLf & "END" & vbLf & "LINE 0,0 100,0" & vbLf)
            Dim db = Application.DocumentManager.Open(file).Database
            Dim insert = GetType(RumbCommands).Assembly.GetType("CyroLia.c.DatabaseQueue", True).GetMethod("BatchBuildCommand", {GetType(String), GetType(MyPoint3d), GetType(String), GetType(Integer), GetType(String), GetType(String), GetType(String), GetType(Double)})
            Dim run = Function(name As String) CType(insert.Invoke(Nothing, New Object() {name, New MyPoint3d With {.X = 5, .Y = 5}, "", 0, "", "", "", 1.0}), ObjectId)

            Assert.Equal(ObjectId.Null, run("NOSUCH"))
            Dim id = run("CROSS")
            Using tr = db.TransactionManager.StartTransaction()
                Dim bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim ms = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForRead), BlockTableRecord)
                Dim refs = ms.Cast(Of ObjectId)().Select(Function(e) tr.GetObject(e, OpenMode.ForRead)).OfType(Of BlockReference)().ToList()
                Assert.Equal(1, refs.Count)
                Assert.Equal(id, refs(0).ObjectId)
                Assert.Equal("CROSS", CType(tr.GetObject(refs(0).BlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name)
            End Using
        End Sub
    End Class
End Namespace
