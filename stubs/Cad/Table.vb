' Stand-in for the CAD host's table entity (the real host API is not to be had): rows and
' columns of text cells, merged ranges, sizes.
#If ACAD Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Namespace Autodesk.AutoCAD.DatabaseServices
#Else
Imports Teigha.Runtime
Imports Teigha.Geometry
Namespace Teigha.DatabaseServices
#End If
    Public Enum CellAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
    End Enum

    <Flags>
    Public Enum RowType
        Unknown = 0
        DataRow = 1
        TitleRow = 2
        HeaderRow = 4
    End Enum

    ''' <summary>A rectangle of cells, by its corner rows and columns.</summary>
    Partial Public Class CellRange
        Public ReadOnly Property TopRow As Integer
        Public ReadOnly Property LeftColumn As Integer
        Public ReadOnly Property BottomRow As Integer
        Public ReadOnly Property RightColumn As Integer
        Private Sub New(topRow As Integer, leftColumn As Integer, bottomRow As Integer, rightColumn As Integer)
            Me.TopRow = topRow : Me.LeftColumn = leftColumn : Me.BottomRow = bottomRow : Me.RightColumn = rightColumn
        End Sub
        Public Shared Function Create(table As Table, topRow As Integer, leftColumn As Integer, bottomRow As Integer, rightColumn As Integer) As CellRange
            If topRow < 0 OrElse leftColumn < 0 OrElse bottomRow >= table.Rows.Count OrElse rightColumn >= table.Columns.Count OrElse bottomRow < topRow OrElse rightColumn < leftColumn Then
                Throw New Exception(ErrorStatus.InvalidInput)
            End If
            Return New CellRange(topRow, leftColumn, bottomRow, rightColumn)
        End Function
        Friend Function Contains(row As Integer, column As Integer) As Boolean
            Return row >= TopRow AndAlso row <= BottomRow AndAlso column >= LeftColumn AndAlso column <= RightColumn
        End Function
    End Class

    Partial Public Class Cell
        Friend ReadOnly Owner As Table
        Friend ReadOnly Row As Integer, Column As Integer
        Public Property TextString As String = ""
        Public Property Value As Object
            Get
                Return TextString
            End Get
            Set(v As Object)
                TextString = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            End Set
        End Property
        Public Property TextHeight As Double? = Nothing
        Public Property Alignment As CellAlignment? = Nothing
        Public Property TextStyleId As ObjectId? = Nothing
        Public Property Rotation As Double
        Friend Sub New(owner As Table, row As Integer, column As Integer)
            Me.Owner = owner : Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property IsMerged As Boolean?
            Get
                Return Owner.Merged.Any(Function(r) r.Contains(Row, Column))
            End Get
        End Property
    End Class

    Partial Public Class CellCollection
        Private ReadOnly owner As Table
        Friend Sub New(owner As Table)
            Me.owner = owner
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return owner.CellAt(row, column)
            End Get
        End Property
    End Class

    Partial Public Class Row
        Public Property Height As Double = 10
        Public ReadOnly Property Index As Integer
        Friend Sub New(index As Integer)
            Me.Index = index
        End Sub
    End Class

    Partial Public Class Column
        Public Property Width As Double = 40
        Public ReadOnly Property Index As Integer
        Friend Sub New(index As Integer)
            Me.Index = index
        End Sub
    End Class

    Partial Public Class RowsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Row)
    End Class

    Partial Public Class ColumnsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Column)
    End Class

    Partial Public Class Table
        Inherits BlockReference
        Friend CellList As New List(Of List(Of Cell))
        Friend Merged As New List(Of CellRange)
        Public ReadOnly Property Rows As New RowsCollection
        Public ReadOnly Property Columns As New ColumnsCollection
        Public ReadOnly Property Cells As CellCollection
        Public Property TableStyle As ObjectId
        Public Property IsTitleSuppressed As Boolean
        Public Property IsHeaderSuppressed As Boolean
        Public Property Direction As Vector3d = Vector3d.XAxis
        Public Property FlowDirection As Integer
        Public Sub New()
            MyBase.New(Point3d.Origin, ObjectId.Null)
            Cells = New CellCollection(Me)
        End Sub
        Friend Function CellAt(row As Integer, column As Integer) As Cell
            If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= Columns.Count Then Throw New Exception(ErrorStatus.InvalidIndex)
            Return CellList(row)(column)
        End Function
        Public Property NumRows As Integer
            Get
                Return Rows.Count
            End Get
            Set(value As Integer)
                SetSize(value, Columns.Count)
            End Set
        End Property
        Public Property NumColumns As Integer
            Get
                Return Columns.Count
            End Get
            Set(value As Integer)
                SetSize(Rows.Count, value)
            End Set
        End Property
        Public Sub SetSize(numRows As Integer, numColumns As Integer)
            While Rows.Count > numRows
                Rows.RemoveAt(Rows.Count - 1)
                CellList.RemoveAt(CellList.Count - 1)
            End While
            While Columns.Count > numColumns
                Columns.RemoveAt(Columns.Count - 1)
                For Each r In CellList
                    r.RemoveAt(r.Count - 1)
                Next
            End While
            While Columns.Count < numColumns
                Columns.Add(New Column(Columns.Count))
                For i = 0 To CellList.Count - 1
                    CellList(i).Add(New Cell(Me, i, Columns.Count - 1))
                Next
            End While
            While Rows.Count < numRows
                Rows.Add(New Row(Rows.Count))
                CellList.Add(Enumerable.Range(0, Columns.Count).Select(Function(c) New Cell(Me, Rows.Count - 1, c)).ToList())
            End While
        End Sub
        Public Sub InsertRows(row As Integer, height As Double, rows As Integer)
            For k = 1 To rows
                Me.Rows.Insert(row, New Row(row) With {.Height = height})
                CellList.Insert(row, Enumerable.Range(0, Columns.Count).Select(Function(c) New Cell(Me, row, c)).ToList())
            Next
        End Sub
        Public Sub DeleteRows(row As Integer, rows As Integer)
            For k = 1 To rows
                Me.Rows.RemoveAt(row)
                CellList.RemoveAt(row)
            Next
        End Sub
        Public Sub InsertColumns(column As Integer, width As Double, columns As Integer)
            For k = 1 To columns
                Me.Columns.Insert(column, New Column(column) With {.Width = width})
                For Each r In CellList
                    r.Insert(column, New Cell(Me, CellList.IndexOf(r), column))
                Next
            Next
        End Sub
        Public Sub DeleteColumns(column As Integer, columns As Integer)
            For k = 1 To columns
                Me.Columns.RemoveAt(column)
                For Each r In CellList
                    r.RemoveAt(column)
                Next
            Next
        End Sub
        Public Sub SetRowHeight(height As Double)
            For Each r In Rows
                r.Height = height
            Next
        End Sub
        Public Sub SetRowHeight(row As Integer, height As Double)
            Rows(row).Height = height
        End Sub
        Public Sub SetColumnWidth(width As Double)
            For Each c In Columns
                c.Width = width
            Next
        End Sub
        Public Sub SetColumnWidth(column As Integer, width As Double)
            Columns(column).Width = width
        End Sub
        Public Function RowHeight(row As Integer) As Double
            Return Rows(row).Height
        End Function
        Public Function ColumnWidth(column As Integer) As Double
            Return Columns(column).Width
        End Function
        Public Sub SetTextString(row As Integer, column As Integer, value As String)
            CellAt(row, column).TextString = value
        End Sub
        Public Function TextString(row As Integer, column As Integer) As String
            Return CellAt(row, column).TextString
        End Function
        Public Sub SetTextHeight(row As Integer, column As Integer, height As Double)
            CellAt(row, column).TextHeight = height
        End Sub
        Public Sub SetAlignment(row As Integer, column As Integer, alignment As CellAlignment)
            CellAt(row, column).Alignment = alignment
        End Sub
        Public Sub MergeCells(range As CellRange)
            Merged.Add(range)
        End Sub
        Public Sub UnmergeCells(range As CellRange)
            Merged.RemoveAll(Function(r) r.TopRow = range.TopRow AndAlso r.LeftColumn = range.LeftColumn)
        End Sub
        Public Sub GenerateLayout()
        End Sub
        Public Sub RecomputeTableBlock(forceUpdate As Boolean)
        End Sub
        Public Property Width As Double
            Get
                Return Columns.Sum(Function(c) c.Width)
            End Get
            Set(value As Double)
                Dim w = Width
                If w > 0 Then
                    For Each c In Columns
                        c.Width *= value / w
                    Next
                End If
            End Set
        End Property
        Public Property Height As Double
            Get
                Return Rows.Sum(Function(r) r.Height)
            End Get
            Set(value As Double)
                Dim h = Height
                If h > 0 Then
                    For Each r In Rows
                        r.Height *= value / h
                    Next
                End If
            End Set
        End Property
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Return {Position, New Point3d(Position.X + Width, Position.Y - Height, Position.Z)}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
        End Sub
        Protected Friend Overrides Sub CopyParts()
            MyBase.CopyParts()
            Dim src = CellList
            CellList = src.Select(Function(r) r.Select(Function(c) New Cell(Me, c.Row, c.Column) With {.TextString = c.TextString, .TextHeight = c.TextHeight, .Alignment = c.Alignment}).ToList()).ToList()
            Merged = New List(Of CellRange)(Merged)
        End Sub
        Public Overrides Function ToString() As String
            Return P(Position) & " " & Rows.Count & "x" & Columns.Count & " | " & String.Join(" | ", CellList.Select(Function(r) String.Join(";", r.Select(Function(c) c.TextString))))
        End Function
        Private Shared Function P(pt As Point3d) As String
            Return pt.X.ToString("0.######", Globalization.CultureInfo.InvariantCulture) & "," & pt.Y.ToString("0.######", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
