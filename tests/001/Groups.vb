' Rules of 001_RenraDora's group helpers that need no table: clearing a group and the eraser.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Xunit

Namespace Part001
    Public Class Groups
        ' Opens a drawing of a closed polyline, a circle and a line, all three in group G; returns their ids, then the group's id.
        Private Shared Function OpenDrawing() As List(Of ObjectId)
            Dim file = Path.Combine(AppContext.BaseDirectory, "groups001.txt")
            System.IO.File.WriteAllText(file, "PLINE CLOSED 0,0 10,0 10,10" & vbLf & "CIRCLE 5,5 2" & vbLf & "LINE 0,0 3,3" & vbLf)
            Dim db = Application.DocumentManager.Open(file).Database
            Dim ids As New List(Of ObjectId)
            Using tr = db.TransactionManager.StartTransaction()
                Dim bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim ms = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForRead), BlockTableRecord)
                For Each id As ObjectId In ms
                    ids.Add(id)
                Next
                Dim groups = CType(tr.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
                Dim g As New Group("", True)
                ids.Add(groups.SetAt("G", g))
                tr.AddNewlyCreatedDBObject(g, True)
                g.Append(New ObjectIdCollection(ids.Take(3).ToArray()))
                tr.Commit()
            End Using
            Return ids
        End Function

        Private Shared Function IsErased(id As ObjectId) As Boolean
            Using tr = id.Database.TransactionManager.StartTransaction()
                Return tr.GetObject(id, OpenMode.ForRead, True).IsErased
            End Using
        End Function

        <Fact>
        Public Sub ClearingAGroupErasesItsMembersThenTheGroup()
            Dim ids = OpenDrawing()
            Assert.Equal(False, RenraDor.a.ImageAttribute.ReduceProject("no such group", True, True))
            Assert.Equal(True, RenraDor.a.ImageAttribute.ReduceProject("G", True, False))
            Assert.True(IsErased(ids(0)) And IsErased(ids(1)) And IsErased(ids(2)))
            Assert.False(IsErased(ids(3)))
            Assert.Equal(True, RenraDor.a.ImageAttribute.ReduceProject("G", False, True))
            Assert.True(IsErased(ids(3)))
        End Sub

        <Fact>
        Public Sub TheEraserErasesTheListAndTheIdAndAddsTheIdToTheList()
            Dim ids = OpenDrawing()
            Dim list As New List(Of ObjectId) From {ids(0)}
            Assert.Null(RenraDor.a.ImageAttribute.ReduceProject(list, ids(2)))
            Assert.Equal({ids(0), ids(2)}, list.ToArray())
            Assert.True(IsErased(ids(0)))
            Assert.False(IsErased(ids(1)))
            Assert.True(IsErased(ids(2)))
        End Sub
    End Class
End Namespace
