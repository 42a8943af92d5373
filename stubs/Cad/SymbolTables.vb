' Stand-in for the CAD host's symbol tables, dictionaries, Xrecords and groups (the real host API
' is not to be had): kept in memory in the stand-in database.
#If ACAD Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Namespace Autodesk.AutoCAD.DatabaseServices
#Else
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Teigha.Colors
Namespace Teigha.DatabaseServices
#End If

    ''' <summary>A table of named records (blocks, layers, registered applications…).</summary>
    Partial Public MustInherit Class SymbolTable
        Inherits DBObject
        Implements IEnumerable
        Friend ReadOnly Records As New List(Of SymbolTableRecord)
        Public Property IncludingErased As Boolean

        Private Function Find(name As String) As SymbolTableRecord
            Return Records.FirstOrDefault(Function(r) Not r.IsErased AndAlso String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function Has(name As String) As Boolean
            Return Find(name) IsNot Nothing
        End Function
        Public Function Has(id As ObjectId) As Boolean
            Return Not id.IsNull AndAlso Records.Contains(TryCast(id.Obj, SymbolTableRecord)) AndAlso Not id.IsErased
        End Function
        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                Dim r = Find(name)
                If r Is Nothing Then Throw New Exception(ErrorStatus.KeyNotFound)
                Return r.ObjectId
            End Get
        End Property
        Public Function Add(value As SymbolTableRecord) As ObjectId
            If String.IsNullOrEmpty(value.Name) Then Throw New Exception(ErrorStatus.InvalidSymbolTableName)
            If Has(value.Name) Then Throw New Exception(ErrorStatus.DuplicateRecordName)
            If Db Is Nothing Then Throw New Exception(ErrorStatus.NotInDatabase)
            Records.Add(value)
            Return Db.AddObject(value, ObjectId)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Records.Where(Function(r) IncludingErased OrElse Not r.IsErased).Select(Function(r) r.ObjectId).ToList().GetEnumerator()
        End Function
    End Class

    Partial Public MustInherit Class SymbolTableRecord
        Inherits DBObject
        Public Property Name As String = ""
        Public ReadOnly Property IsDependent As Boolean
            Get
                Return Name.Contains("|")
            End Get
        End Property
        Public ReadOnly Property IsResolved As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Partial Public Class BlockTable
        Inherits SymbolTable
    End Class

    ''' <summary>A block: model space, paper space or a block definition, holding entities.</summary>
    Partial Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Implements IEnumerable
        Public Const ModelSpace As String = "*Model_Space"
        Public Const PaperSpace As String = "*Paper_Space"
        Friend ReadOnly Entities As New List(Of Entity)
        Private drawOrder As ObjectId
        Public Property Origin As Point3d
        Public Property Comments As String = ""
        Public Property PathName As String = ""
        Public Property Explodable As Boolean = True
        Public Property Units As UnitsValue
        Public Property IncludingErased As Boolean
        Public Property LayoutId As ObjectId
        Public Property BlockScaling As BlockScaling
        Public ReadOnly Property IsLayout As Boolean
            Get
                Return Name.StartsWith("*Model_Space", StringComparison.OrdinalIgnoreCase) OrElse Name.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property
        Public ReadOnly Property IsAnonymous As Boolean
            Get
                Return Name.StartsWith("*") AndAlso Not IsLayout
            End Get
        End Property
        Public ReadOnly Property IsFromExternalReference As Boolean
            Get
                Return PathName <> ""
            End Get
        End Property
        Public ReadOnly Property IsFromOverlayReference As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsDynamicBlock As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property HasAttributeDefinitions As Boolean
            Get
                Return Entities.Any(Function(e) TypeOf e Is AttributeDefinition AndAlso Not e.IsErased)
            End Get
        End Property

        Public Function AppendEntity(entity As Entity) As ObjectId
            If Db Is Nothing Then Throw New Exception(ErrorStatus.NotInDatabase)
            Dim id = Db.AddObject(entity, ObjectId)
            entity.Owner = ObjectId
            Entities.Add(entity)
            Return id
        End Function
        Friend Sub RemoveEntity(entity As Entity)
            Entities.Remove(entity)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Entities.Where(Function(e) IncludingErased OrElse Not e.IsErased).Select(Function(e) e.ObjectId).ToList().GetEnumerator()
        End Function
        Public Function GetBlockReferenceIds(directOnly As Boolean, forceValidity As Boolean) As ObjectIdCollection
            Dim ids As New ObjectIdCollection()
            If Db Is Nothing Then Return ids
            For Each o In Db.Objects.Values
                Dim br = TryCast(o, BlockReference)
                If br IsNot Nothing AndAlso Not br.IsErased AndAlso br.BlockTableRecord = ObjectId Then ids.Add(br.ObjectId)
            Next
            Return ids
        End Function
        Public Function GetAnonymousBlockIds() As ObjectIdCollection
            Return New ObjectIdCollection()
        End Function
        Public ReadOnly Property DrawOrderTableId As ObjectId
            Get
                If drawOrder.IsNull AndAlso Db IsNot Nothing Then
                    CreateExtensionDictionary()
                    drawOrder = CType(ExtensionDictionary.Obj, DBDictionary).SetAt("ACAD_SORTENTS", New DrawOrderTable() With {.Block = Me})
                End If
                Return drawOrder
            End Get
        End Property
    End Class

    Public Enum BlockScaling
        Any = 0
        Uniform = 1
    End Enum

    ''' <summary>The drawing order of a block's entities (by default, the order they were appended).</summary>
    Partial Public Class DrawOrderTable
        Inherits DBObject
        Friend Block As BlockTableRecord
        Private Sub Move(ids As ObjectIdCollection, toTop As Boolean)
            Dim ents = ids.Cast(Of ObjectId)().Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(e) e IsNot Nothing AndAlso Block.Entities.Contains(e)).ToList()
            For Each e In ents
                Block.Entities.Remove(e)
            Next
            If toTop Then Block.Entities.AddRange(ents) Else Block.Entities.InsertRange(0, ents)
        End Sub
        Public Sub MoveToTop(ids As ObjectIdCollection)
            Move(ids, True)
        End Sub
        Public Sub MoveToBottom(ids As ObjectIdCollection)
            Move(ids, False)
        End Sub
        Public Sub MoveAbove(ids As ObjectIdCollection, target As ObjectId)
            Dim ents = ids.Cast(Of ObjectId)().Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(e) e IsNot Nothing).ToList()
            For Each e In ents
                Block.Entities.Remove(e)
            Next
            Block.Entities.InsertRange(Block.Entities.IndexOf(CType(target.Obj, Entity)) + 1, ents)
        End Sub
        Public Sub MoveBelow(ids As ObjectIdCollection, target As ObjectId)
            Dim ents = ids.Cast(Of ObjectId)().Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(e) e IsNot Nothing).ToList()
            For Each e In ents
                Block.Entities.Remove(e)
            Next
            Block.Entities.InsertRange(Math.Max(0, Block.Entities.IndexOf(CType(target.Obj, Entity))), ents)
        End Sub
        Public Function GetFullDrawOrder(honorSortentsMask As Byte) As ObjectIdCollection
            Return New ObjectIdCollection(Block.Entities.Where(Function(e) Not e.IsErased).Select(Function(e) e.ObjectId).ToArray())
        End Function
    End Class

    Partial Public Class LayerTable
        Inherits SymbolTable
    End Class

    Partial Public Class LayerTableRecord
        Inherits SymbolTableRecord
        Public Property Color As Color = Color.FromColorIndex(ColorMethod.ByAci, 7)
        Public Property IsOff As Boolean
        Public Property IsFrozen As Boolean
        Public Property IsLocked As Boolean
        Public Property IsPlottable As Boolean = True
        Public Property IsHidden As Boolean
        Public Property LinetypeObjectId As ObjectId
        Public Property LineWeight As LineWeight = LineWeight.ByLineWeightDefault
        Public Property Description As String = ""
        Public Property Transparency As Transparency
        Public ReadOnly Property IsUsed As Boolean
            Get
                Return Db IsNot Nothing AndAlso Db.Objects.Values.OfType(Of Entity)().Any(Function(e) Not e.IsErased AndAlso String.Equals(e.Layer, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Protected Friend Overrides Sub OnAdded()
            If LinetypeObjectId.IsNull AndAlso Db.LinetypeTable.Has("Continuous") Then LinetypeObjectId = Db.LinetypeTable("Continuous")
        End Sub
    End Class

    Partial Public Class RegAppTable
        Inherits SymbolTable
    End Class

    Partial Public Class RegAppTableRecord
        Inherits SymbolTableRecord
    End Class

    Partial Public Class TextStyleTable
        Inherits SymbolTable
    End Class

    Partial Public Class TextStyleTableRecord
        Inherits SymbolTableRecord
        Public Property FileName As String = "txt"
        Public Property BigFontFileName As String = ""
        Public Property TextSize As Double
        Public Property XScale As Double = 1
        Public Property ObliquingAngle As Double
        Public Property IsShapeFile As Boolean
        Public Property IsVertical As Boolean
        Public Property FlagBits As Byte
        Public Property PriorSize As Double = 2.5
    End Class

    Partial Public Class LinetypeTable
        Inherits SymbolTable
    End Class

    Partial Public Class LinetypeTableRecord
        Inherits SymbolTableRecord
        Public Property AsciiDescription As String = ""
        Public Property Comments As String = ""
        Public Property PatternLength As Double
        Public Property NumDashes As Integer
    End Class

    Partial Public Class DimStyleTable
        Inherits SymbolTable
    End Class

    Partial Public Class DimStyleTableRecord
        Inherits SymbolTableRecord
    End Class

    Partial Public Class ViewTable
        Inherits SymbolTable
    End Class

    Partial Public Class UcsTable
        Inherits SymbolTable
    End Class

    Partial Public Class ViewportTable
        Inherits SymbolTable
    End Class

    Partial Public MustInherit Class AbstractViewTableRecord
        Inherits SymbolTableRecord
        Public Property CenterPoint As Point2d
        Public Property Height As Double = 297
        Public Property Width As Double = 420
        Public Property Target As Point3d
        Public Property ViewDirection As Vector3d = Vector3d.ZAxis
        Public Property ViewTwist As Double
        Public Property LensLength As Double = 50
        Public Property PerspectiveEnabled As Boolean
    End Class

    Partial Public Class ViewTableRecord
        Inherits AbstractViewTableRecord
        Public Property IsPaperspaceView As Boolean
    End Class

    Partial Public Class ViewportTableRecord
        Inherits AbstractViewTableRecord
    End Class

    ''' <summary>A named-object dictionary: string keys to owned objects.</summary>
    Partial Public Class DBDictionary
        Inherits DBObject
        Implements IEnumerable
        Friend ReadOnly Entries As New List(Of KeyValuePair(Of String, DBObject))
        Public Property TreatElementsAsHard As Boolean
        Public Property MergeStyle As Integer
        Private Function IndexOf(key As String) As Integer
            Return Entries.FindIndex(Function(e) Not e.Value.IsErased AndAlso String.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Entries.Where(Function(e) Not e.Value.IsErased).Count()
            End Get
        End Property
        Public Function Contains(searchKey As String) As Boolean
            Return IndexOf(searchKey) >= 0
        End Function
        Public Function Contains(id As ObjectId) As Boolean
            Return Entries.Any(Function(e) e.Value Is id.Obj AndAlso Not e.Value.IsErased)
        End Function
        Public Function GetAt(entryName As String) As ObjectId
            Dim i = IndexOf(entryName)
            If i < 0 Then Throw New Exception(ErrorStatus.KeyNotFound)
            Return Entries(i).Value.ObjectId
        End Function
        Default Public ReadOnly Property Item(entryName As String) As ObjectId
            Get
                Return GetAt(entryName)
            End Get
        End Property
        Public Function NameAt(id As ObjectId) As String
            Dim e = Entries.FirstOrDefault(Function(x) x.Value Is id.Obj)
            If e.Value Is Nothing Then Throw New Exception(ErrorStatus.KeyNotFound)
            Return e.Key
        End Function
        ''' <summary>Adds (or replaces) the entry; the object joins the database owned by this dictionary.</summary>
        Public Function SetAt(searchKey As String, newValue As DBObject) As ObjectId
            If Db Is Nothing Then Throw New Exception(ErrorStatus.NotInDatabase)
            Dim i = IndexOf(searchKey)
            Dim id = Db.AddObject(newValue, ObjectId)
            newValue.Owner = ObjectId
            If i >= 0 Then
                Dim old = Entries(i).Value
                If old IsNot newValue Then old.Erase()
                Entries(i) = New KeyValuePair(Of String, DBObject)(searchKey, newValue)
            Else
                Entries.Add(New KeyValuePair(Of String, DBObject)(searchKey, newValue))
            End If
            Return id
        End Function
        Public Function Remove(key As String) As ObjectId
            Dim i = IndexOf(key)
            If i < 0 Then Throw New Exception(ErrorStatus.KeyNotFound)
            Dim o = Entries(i).Value
            Entries.RemoveAt(i)
            o.Owner = ObjectId.Null
            Return o.ObjectId
        End Function
        Public Sub Remove(id As ObjectId)
            Dim i = Entries.FindIndex(Function(e) e.Value Is id.Obj)
            If i < 0 Then Throw New Exception(ErrorStatus.KeyNotFound)
            Entries.RemoveAt(i)
            id.Obj.Owner = ObjectId.Null
        End Sub
        Public Function SetName(oldName As String, newName As String) As Boolean
            Dim i = IndexOf(oldName)
            If i < 0 OrElse Contains(newName) Then Return False
            Entries(i) = New KeyValuePair(Of String, DBObject)(newName, Entries(i).Value)
            Return True
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Entries.Where(Function(e) Not e.Value.IsErased).Select(Function(e) New DBDictionaryEntry(e.Key, e.Value.ObjectId)).ToList().GetEnumerator()
        End Function
    End Class

    Partial Public Structure DBDictionaryEntry
        Public ReadOnly Property Key As String
        Public ReadOnly Property Value As ObjectId
        Public Sub New(key As String, value As ObjectId)
            Me.Key = key : Me.Value = value
        End Sub
        Public ReadOnly Property m_key As String
            Get
                Return Key
            End Get
        End Property
        Public ReadOnly Property m_value As ObjectId
            Get
                Return Value
            End Get
        End Property
    End Structure

    ''' <summary>A record of typed values stored in a dictionary.</summary>
    Partial Public Class Xrecord
        Inherits DBObject
        Private values As New List(Of TypedValue)
        Public Property XlateReferences As Boolean = True
        Public Property Data As ResultBuffer
            Get
                Return New ResultBuffer(values.ToArray())
            End Get
            Set(value As ResultBuffer)
                values = If(value Is Nothing, New List(Of TypedValue), value.AsArray().ToList())
            End Set
        End Property
        Protected Friend Overrides Sub CopyParts()
            values = New List(Of TypedValue)(values)
        End Sub
    End Class

    ''' <summary>A named group of entities, kept in the group dictionary (ACAD_GROUP).</summary>
    Partial Public Class Group
        Inherits DBObject
        Implements IEnumerable
        Private ReadOnly members As New List(Of ObjectId)
        Private ownName As String = ""
        Public Property Description As String = ""
        Public Property Selectable As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(description As String, selectable As Boolean)
            Me.Description = description
            Me.Selectable = selectable
        End Sub
        Public Property Name As String
            Get
                Dim d = TryCast(Owner.Obj, DBDictionary)
                If d IsNot Nothing Then
                    Dim e = d.Entries.FirstOrDefault(Function(x) x.Value Is Me)
                    If e.Value IsNot Nothing Then Return e.Key
                End If
                Return ownName
            End Get
            Set(value As String)
                Dim d = TryCast(Owner.Obj, DBDictionary)
                If d IsNot Nothing Then d.SetName(Name, value)
                ownName = value
            End Set
        End Property
        Public ReadOnly Property IsAnonymous As Boolean
            Get
                Return Name.StartsWith("*")
            End Get
        End Property
        Public Sub SetAnonymous()
            ownName = "*A"
        End Sub
        Public ReadOnly Property NumEntities As Integer
            Get
                Return members.Where(Function(i) Not i.IsErased).Count()
            End Get
        End Property
        Public Sub Append(id As ObjectId)
            If id.IsNull Then Throw New Exception(ErrorStatus.NullObjectId)
            If members.Contains(id) Then Throw New Exception(ErrorStatus.DuplicateKey)
            members.Add(id)
        End Sub
        Public Sub Append(ids As ObjectIdCollection)
            For Each oid In ids
                Append(oid)
            Next
        End Sub
        Public Sub InsertAt(index As Integer, id As ObjectId)
            members.Insert(index, id)
        End Sub
        Public Sub Remove(id As ObjectId)
            If Not members.Remove(id) Then Throw New Exception(ErrorStatus.NotInGroup)
        End Sub
        Public Sub Remove(ids As ObjectIdCollection)
            For Each oid In ids
                Remove(oid)
            Next
        End Sub
        Public Sub RemoveAt(index As Integer)
            members.RemoveAt(index)
        End Sub
        Public Sub Clear()
            members.Clear()
        End Sub
        Public Function Has(entity As Entity) As Boolean
            Return members.Contains(entity.ObjectId)
        End Function
        Public Function GetAllEntityIds() As ObjectId()
            Return members.Where(Function(i) Not i.IsErased).ToArray()
        End Function
        Public Function IndexOf(id As ObjectId) As Integer
            Return members.IndexOf(id)
        End Function
        Public Sub Reverse()
            members.Reverse()
        End Sub
        Public Sub SetVisibility(visible As Boolean)
            For Each e In members.Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(x) x IsNot Nothing)
                e.Visible = visible
            Next
        End Sub
        Public Sub SetColor(color As Color)
            For Each e In members.Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(x) x IsNot Nothing)
                e.Color = color
            Next
        End Sub
        Public Sub SetColorIndex(index As Integer)
            For Each e In members.Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(x) x IsNot Nothing)
                e.ColorIndex = index
            Next
        End Sub
        Public Sub SetLayer(layer As String)
            For Each e In members.Select(Function(i) TryCast(i.Obj, Entity)).Where(Function(x) x IsNot Nothing)
                e.Layer = layer
            Next
        End Sub
        Public Sub SetHighlight(doIt As Boolean)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetAllEntityIds().GetEnumerator()
        End Function
        Protected Friend Overrides Sub CopyParts()
            Dim m = New List(Of ObjectId)(members)
            Dim f = GetType(Group).GetField("members", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            f.SetValue(Me, m)
        End Sub
    End Class

    Partial Public Class Layout
        Inherits DBObject
        Public Property LayoutName As String = ""
        Public Property TabOrder As Integer
        Public Property BlockTableRecordId As ObjectId
    End Class
End Namespace
