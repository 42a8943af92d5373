' Rules of 003_CyroLiaa's group helpers that need no table: a group's outlines and the eraser.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Xunit

Namespace Part003
    Public Class Groups
        ' Opens a drawing of a closed polyline, a circle and a line, all three in group G; returns their ids in that order.
        Private Shared Function OpenDrawing() As List(Of ObjectId)
            Dim file = Path.Combine(AppContext.BaseDirectory, "groups003.txt")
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
                groups.SetAt("G", g)
                tr.AddNewlyCreatedDBObject(g, True)
                g.Append(New ObjectIdCollection(ids.ToArray()))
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
        Public Sub SelectAllGivesTheGroupsLiveOutlinesOnly()
            Dim ids = OpenDrawing()
            Assert.Equal({ids(0), ids(1)}, CyroLia.a.ConditionFactory.SelectAll("G").ToArray())
            CyroLia.a.ConditionFactory.ReduceProject(Nothing, ids(1))
            Assert.Equal({ids(0)}, CyroLia.a.ConditionFactory.SelectAll("G").ToArray())
            Assert.Empty(CyroLia.a.ConditionFactory.SelectAll("no such group"))
        End Sub

        <Fact>
        Public Sub TheEraserErasesTheListAndTheIdAndAddsTheIdToTheList()
            Dim ids = OpenDrawing()
            Dim list As New List(Of ObjectId) From {ids(0)}
            Assert.Null(CyroLia.a.ConditionFactory.ReduceProject(list, ids(2)))
            Assert.Equal({ids(0), ids(2)}, list.ToArray())
            Assert.True(IsErased(ids(0)))
            Assert.False(IsErased(ids(1)))
            Assert.True(IsErased(ids(2)))
        End Sub
    End Class
End Namespace
