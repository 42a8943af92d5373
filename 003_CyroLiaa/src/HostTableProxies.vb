' Proxies for members of the host's table entity, one line each.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Friend Class ActionStream
    Friend Shared Sub ReduceProject(ByVal table As Table)
        table.GenerateLayout()
    End Sub
End Class

Friend Class AspectStream
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal rows As Integer, ByVal columns As Integer)
        table.SetSize(rows, columns)
    End Sub
End Class

Friend Class AssemblyToken
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal width As Double)
        table.SetColumnWidth(width)
    End Sub
End Class

Friend Class DirectoryContext
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal style As ObjectId)
        table.TableStyle = style
    End Sub
End Class

Friend Class DirectoryEventArgs
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal height As Double)
        table.SetRowHeight(height)
    End Sub
End Class

Friend Class DriveSite
    Friend Shared Function ReduceProject(ByVal row As Row) As Double
        Return row.Height
    End Function
End Class

Friend Class EmulatorScope
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal range As CellRange)
        table.MergeCells(range)
    End Sub
End Class

Friend Class FormSite
    Friend Shared Function ReduceProject(ByVal table As Table) As RowsCollection
        Return table.Rows
    End Function
End Class

Friend Class GroupSet
    Friend Shared Function ReduceProject() As Table
        Return New Table()
    End Function
End Class

Friend Class MenuItemInvoker
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal row As Integer, ByVal column As Integer, ByVal alignment As CellAlignment)
        table.Cells(row, column).Alignment = alignment
    End Sub
End Class

Friend Class MethodContext
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        table.Cells(row, column).TextString = text
    End Sub
End Class

Friend Class MethodDesigner
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal value As Boolean)
        table.IsTitleSuppressed = value
    End Sub
End Class

Friend Class MethodToken
    Friend Shared Function ReduceProject(ByVal rows As RowsCollection, ByVal index As Integer) As Row
        Return rows(index)
    End Function
End Class

Friend Class OptionsToken
    Friend Shared Sub ReduceProject(ByVal row As Row, ByVal height As Double)
        row.Height = height
    End Sub
End Class

Friend Class PaneType
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal row As Integer, ByVal column As Integer, ByVal height As Double)
        table.Cells(row, column).TextHeight = height
    End Sub
End Class

Partial Class SolutionSet
    Friend Shared Function ReduceProject(ByVal table As Table, ByVal topRow As Integer, ByVal leftColumn As Integer, ByVal bottomRow As Integer, ByVal rightColumn As Integer) As CellRange
        Return CellRange.Create(table, topRow, leftColumn, bottomRow, rightColumn)
    End Function
End Class

Partial Class StoreEventArgs
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal row As Integer, ByVal column As Integer)
        table.Cells(row, column).TextString = ""
    End Sub
End Class
