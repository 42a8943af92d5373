' Stand-in for the nanoCAD-style host's Multicad API (the real host API is not to be had):
' custom objects, the point-input jig, tables and the active view. Objects added to the
' document become entities of the stand-in database, so ENTITIES shows them.
#If NANO Then
Imports Teigha.DatabaseServices

Namespace Multicad
    Public Enum hresult
        S_OK = 0
        S_FALSE = 1
        E_FAIL = &H80004005
        E_INVALIDARG = &H80070057
        E_NOTIMPL = &H80004001
    End Enum

    ''' <summary>Identifies a Multicad object.</summary>
    Partial Public Structure McObjectId
        Friend ReadOnly Id As ObjectId
        Friend Sub New(id As ObjectId)
            Me.Id = id
        End Sub
        Public ReadOnly Property IsNull As Boolean
            Get
                Return Id.IsNull
            End Get
        End Property
        Public Function GetObject() As Object
            Return If(Id.IsNull, Nothing, Id.Obj)
        End Function
        Public Shared ReadOnly Property Null As McObjectId
            Get
                Return New McObjectId()
            End Get
        End Property
        Public Shared Operator =(a As McObjectId, b As McObjectId) As Boolean
            Return a.Id = b.Id
        End Operator
        Public Shared Operator <>(a As McObjectId, b As McObjectId) As Boolean
            Return a.Id <> b.Id
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is McObjectId AndAlso CType(obj, McObjectId).Id = Id
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return Id.GetHashCode()
        End Function
    End Structure
End Namespace

Namespace Multicad.Geometry
    Partial Public Structure Point3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Shared ReadOnly Property Origin As New Point3d(0, 0, 0)
        Public Function DistanceTo(p As Point3d) As Double
            Return Math.Sqrt((p.X - X) ^ 2 + (p.Y - Y) ^ 2 + (p.Z - Z) ^ 2)
        End Function
        Public Shared Operator =(a As Point3d, b As Point3d) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator
        Public Shared Operator <>(a As Point3d, b As Point3d) As Boolean
            Return Not a = b
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Point3d AndAlso CType(obj, Point3d) = Me
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return X.GetHashCode() Xor (Y.GetHashCode() << 1) Xor (Z.GetHashCode() << 2)
        End Function
        Public Overrides Function ToString() As String
            Return "(" & X.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Y.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Z.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
        End Function
        Friend Function ToHost() As Teigha.Geometry.Point3d
            Return New Teigha.Geometry.Point3d(X, Y, Z)
        End Function
    End Structure

    Partial Public Structure Vector3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(X * X + Y * Y + Z * Z)
            End Get
        End Property
    End Structure

    Public Enum HorizTextAlign
        left = 0
        center = 1
        right = 2
    End Enum

    Public Enum VertTextAlign
        top = 0
        middle = 1
        bottom = 2
    End Enum
End Namespace

Namespace Multicad.AplicationServices
    ''' <summary>The document's view: the camera looks down on the editor's current view centre.</summary>
    Partial Public Class NativeView
        Friend Doc As HostMgd.ApplicationServices.Document
        Public Function GetCamera(ByRef target As Multicad.Geometry.Point3d, ByRef position As Multicad.Geometry.Point3d, ByRef upDirection As Multicad.Geometry.Vector3d, ByRef isPerspective As Boolean, ByRef lensLength As Double) As Boolean
            Dim v = Doc.Editor.GetCurrentView()
            target = New Multicad.Geometry.Point3d(v.CenterPoint.X, v.CenterPoint.Y, 0)
            position = New Multicad.Geometry.Point3d(v.CenterPoint.X, v.CenterPoint.Y, 1)
            upDirection = New Multicad.Geometry.Vector3d(0, 1, 0)
            isPerspective = v.PerspectiveEnabled
            lensLength = v.LensLength
            Return True
        End Function
    End Class
End Namespace

Namespace Multicad.DatabaseServices
    Partial Public Class McDocument
        Friend Doc As HostMgd.ApplicationServices.Document
        Public ReadOnly Property ActiveView As Multicad.AplicationServices.NativeView
            Get
                Return New Multicad.AplicationServices.NativeView() With {.Doc = Doc}
            End Get
        End Property
    End Class

    Partial Public Class McDocumentsManager
        Public Shared Function GetActiveDoc() As McDocument
            Return New McDocument() With {.Doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument}
        End Function
    End Class

    ''' <summary>The database side of a Multicad object: joins the current document as an entity.</summary>
    Partial Public Class McEntity
        Public Enum PlaceFlags
        Normal = 0
        Silent = 1
        End Enum
        Friend ReadOnly Owner As Object
        Friend Host As Entity
        Public Property Color As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property Layer As String = ""
        Friend Sub New(owner As Object)
            Me.Owner = owner
        End Sub
        Public ReadOnly Property ID As Multicad.McObjectId
            Get
                Return New Multicad.McObjectId(If(Host Is Nothing, ObjectId.Null, Host.ObjectId))
            End Get
        End Property
        Public Function AddToCurrentDocument() As Boolean
            If Host IsNot Nothing AndAlso Not Host.IsErased Then Return False
            Dim db = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
            Host = New McProxyEntity(Me)
            db.ModelSpace.AppendEntity(Host)
            If Layer <> "" Then Host.Layer = Layer
            Return True
        End Function
        Public Function Update() As Boolean
            If Host IsNot Nothing AndAlso Layer <> "" Then Host.Layer = Layer
            Return Host IsNot Nothing
        End Function
        Public Function [Erase]() As Boolean
            If Host Is Nothing OrElse Host.IsErased Then Return False
            Host.Erase()
            Return True
        End Function
    End Class

    ''' <summary>The entity that stands for a Multicad object in the stand-in database.</summary>
    Partial Public Class McProxyEntity
        Inherits Entity
        Friend ReadOnly Source As McEntity
        Friend Sub New(source As McEntity)
            Me.Source = source
        End Sub
        Friend Overrides Function BoundPoints() As IEnumerable(Of Teigha.Geometry.Point3d)
            Dim t = TryCast(Source.Owner, Multicad.Symbols.Tables.McTable)
            If t IsNot Nothing Then Return {t.Pages.Origin.ToHost()}
            Return New Teigha.Geometry.Point3d() {}
        End Function
        Public Overrides Sub TransformBy(transform As Teigha.Geometry.Matrix3d)
        End Sub
        Public Overrides Function ToString() As String
            Return Source.Owner.ToString()
        End Function
    End Class

    ''' <summary>Answer of the point-input jig.</summary>
    Partial Public Class InputResult
        Public Enum ResultCode
            Normal = 0
            Cancel = 1
            [Error] = 2
            Keyword = 3
            None = 4
        End Enum
        Public ReadOnly Property Result As ResultCode
        Public ReadOnly Property Point As Multicad.Geometry.Point3d
        Public ReadOnly Property StringResult As String
        Friend Sub New(code As ResultCode, point As Multicad.Geometry.Point3d, text As String)
            Result = code
            Me.Point = point
            StringResult = text
        End Sub
    End Class

    Partial Public Class InputEventArgs
        Inherits EventArgs
        Public ReadOnly Property Point As Multicad.Geometry.Point3d
        Public Sub New(point As Multicad.Geometry.Point3d)
            Me.Point = point
        End Sub
    End Class

    ''' <summary>Point input with a live preview: the answer's point is first passed to MouseMove, then returned.</summary>
    Partial Public Class InputJig
        Public Property MouseMove As EventHandler(Of InputEventArgs)
        Private ReadOnly excluded As New List(Of Multicad.McObjectId)
        Public Sub ExcludeObject(id As Multicad.McObjectId)
            excluded.Add(id)
        End Sub
        Public Function GetPoint(prompt As String) As InputResult
            Dim ed = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
            Dim r = ed.GetPoint(New HostMgd.EditorInput.PromptPointOptions(prompt))
            Select Case r.Status
                Case HostMgd.EditorInput.PromptStatus.OK
                    Dim p As New Multicad.Geometry.Point3d(r.Value.X, r.Value.Y, r.Value.Z)
                    If MouseMove IsNot Nothing Then MouseMove.Invoke(Me, New InputEventArgs(p))
                    Return New InputResult(InputResult.ResultCode.Normal, p, "")
                Case HostMgd.EditorInput.PromptStatus.Keyword
                    Return New InputResult(InputResult.ResultCode.Keyword, Nothing, r.StringResult)
                Case HostMgd.EditorInput.PromptStatus.None
                    Return New InputResult(InputResult.ResultCode.None, Nothing, "")
                Case Else
                    Return New InputResult(InputResult.ResultCode.Cancel, Nothing, "")
            End Select
        End Function
        Public Function GetPoint(prompt As String, basePoint As Multicad.Geometry.Point3d) As InputResult
            Return GetPoint(prompt)
        End Function
    End Class
End Namespace

Namespace Multicad.CustomObjectBase
    ''' <summary>What a custom object draws; kept (no screen here) so the last drawing can be read.</summary>
    Partial Public Class GeometryBuilder
        Public Property Color As System.Drawing.Color
        Public Property LineWidth As Integer
        Public Property LineType As String = ""
        Friend ReadOnly Polylines As New List(Of Multicad.Geometry.Point3d())
        Public Sub Clear()
            Polylines.Clear()
        End Sub
        Public Function DrawPolyline(points As Multicad.Geometry.Point3d()) As Boolean
            Polylines.Add(points)
            Return True
        End Function
        Public Function DrawPolyline(points As Multicad.Geometry.Point3d(), width As Double) As Boolean
            Polylines.Add(points)
            Return True
        End Function
        Public Function DrawLine(p1 As Multicad.Geometry.Point3d, p2 As Multicad.Geometry.Point3d) As Boolean
            Polylines.Add({p1, p2})
            Return True
        End Function
    End Class

    ''' <summary>Base of custom objects: PlaceObject places it, OnDraw draws it.</summary>
    Partial Public MustInherit Class McCustomBase
        Private ReadOnly entity As Multicad.DatabaseServices.McEntity
        Protected Friend ReadOnly Builder As New GeometryBuilder
        Protected Sub New()
            entity = New Multicad.DatabaseServices.McEntity(Me)
        End Sub
        Public ReadOnly Property DbEntity As Multicad.DatabaseServices.McEntity
            Get
                Return entity
            End Get
        End Property
        Public ReadOnly Property ID As Multicad.McObjectId
            Get
                Return entity.ID
            End Get
        End Property
        Public MustOverride Sub OnDraw(dc As GeometryBuilder)
        Public Overridable Function PlaceObject(lInsertType As Multicad.DatabaseServices.McEntity.PlaceFlags) As Multicad.hresult
            Return If(entity.AddToCurrentDocument(), Multicad.hresult.S_OK, Multicad.hresult.E_FAIL)
        End Function
        Public Function PlaceObject() As Multicad.hresult
            Return PlaceObject(Multicad.DatabaseServices.McEntity.PlaceFlags.Normal)
        End Function
        ''' <summary>Opens the object for change; the host redraws it (here: OnDraw runs into the builder).</summary>
        Public Function TryModify() As Boolean
            OnDraw(Builder)
            Return True
        End Function
        Public Overridable Function GetGripPoints(ByRef points As Object, ByRef flags As Integer) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace Multicad.Symbols.Tables
    Public Enum HorizontalFitsEnum
        none = 0
        text_direction = 1
        both = 2
    End Enum

    Public Enum CellFormatEnum
        text = 0
        number = 1
        [date] = 2
        general = 3
    End Enum

    ''' <summary>A table: pages (origin), rows and columns of cells.</summary>
    Partial Public Class McTable
        Public ReadOnly Property Pages As New PagesTable
        Public ReadOnly Property DefaultCell As New Cell
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Columns As New ColumnsCollection
        Public ReadOnly Property DbEntity As Multicad.DatabaseServices.McEntity
        Friend ReadOnly Merged As New List(Of System.Drawing.Rectangle)
        Public Sub New()
            Rows = New RowsCollection(Me)
            DbEntity = New Multicad.DatabaseServices.McEntity(Me)
        End Sub
        ''' <summary>Merges the cells of a rectangle (X = first column, Y = first row, Width/Height = extra columns/rows).</summary>
        Public Function Merge(range As System.Drawing.Rectangle) As Boolean
            Merged.Add(range)
            Return True
        End Function
        Public Overrides Function ToString() As String
            Return "MCTABLE " & Pages.Origin.X.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Pages.Origin.Y.ToString(Globalization.CultureInfo.InvariantCulture) &
                " " & Rows.Count & "x" & Columns.Count & " | " & String.Join(" | ", Rows.Select(Function(r) String.Join(";", r.CellList.Select(Function(c) Convert.ToString(c.Value)))))
        End Function

        Partial Public Class PagesTable
            Friend Origin As Multicad.Geometry.Point3d
            Public Function SetOriginPage(index As Integer, origin As Multicad.Geometry.Point3d) As Boolean
                Me.Origin = origin
                Return True
            End Function
        End Class

        Partial Public Class Cell
            Public Property Value As Object
            Public Property Type As CellFormatEnum = CellFormatEnum.general
            Public Property TextHeight As Double = 2.5
            Public Property HorzFits As HorizontalFitsEnum
            Public Property HorizontalTextAlign As Multicad.Geometry.HorizTextAlign
            Public Property VerticalTextAlign As Multicad.Geometry.VertTextAlign
            Public Property TextIndent As Double
            Friend Function CopyStyle() As Cell
                Return New Cell With {.Type = Type, .TextHeight = TextHeight, .HorzFits = HorzFits, .HorizontalTextAlign = HorizontalTextAlign, .VerticalTextAlign = VerticalTextAlign, .TextIndent = TextIndent}
            End Function
        End Class

        Partial Public Class Row
            Public Property Height As Double
            Friend ReadOnly CellList As New List(Of Cell)
            Friend ReadOnly Table As McTable
            Friend Sub New(table As McTable)
                Me.Table = table
            End Sub
            Public ReadOnly Property Cells(index As Integer) As Cell
                Get
                    While CellList.Count <= index
                        CellList.Add(Table.DefaultCell.CopyStyle())
                    End While
                    Return CellList(index)
                End Get
            End Property
        End Class

        Partial Public Class RowsCollection
            Implements IEnumerable(Of Row)
            Private ReadOnly list As New List(Of Row)
            Private ReadOnly table As McTable
            Friend Sub New(table As McTable)
                Me.table = table
            End Sub
            Public Function AddRange(index As Integer, count As Integer) As Boolean
                For k = 1 To count
                    list.Insert(Math.Min(index, list.Count), New Row(table))
                Next
                Return True
            End Function
            Public ReadOnly Property Count As Integer
                Get
                    Return list.Count
                End Get
            End Property
            Default Public ReadOnly Property Item(index As Integer) As Row
                Get
                    Return list(index)
                End Get
            End Property
            Public Function GetEnumerator() As IEnumerator(Of Row) Implements IEnumerable(Of Row).GetEnumerator
                Return list.GetEnumerator()
            End Function
            Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
                Return list.GetEnumerator()
            End Function
        End Class

        Partial Public Class Column
            Public Property Width As Double = 20
        End Class

        Partial Public Class ColumnsCollection
            Private ReadOnly list As New List(Of Column)
            Public Function AddRange(index As Integer, count As Integer) As Boolean
                For k = 1 To count
                    list.Insert(Math.Min(index, list.Count), New Column())
                Next
                Return True
            End Function
            Public ReadOnly Property Count As Integer
                Get
                    Return list.Count
                End Get
            End Property
            Default Public ReadOnly Property Item(index As Integer) As Column
                Get
                    Return list(index)
                End Get
            End Property
        End Class
    End Class
End Namespace
#End If
