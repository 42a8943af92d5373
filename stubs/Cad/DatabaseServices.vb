' Stand-in for the CAD host's drawing database (the real host API is not to be had): objects kept
' in memory with handles and ObjectIds, transactions, XData and the base object classes.
Imports System.IO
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

    Public Enum OpenMode
        ForRead = 0
        ForWrite = 1
        ForNotify = 2
    End Enum

    ''' <summary>A database object's handle: a number, written in hexadecimal.</summary>
    Partial Public Structure Handle
        Public ReadOnly Property Value As Long
        Public Sub New(value As Long)
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return Value.ToString("X")
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Handle AndAlso CType(obj, Handle).Value = Value
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return Value.GetHashCode()
        End Function
        Public Shared Operator =(a As Handle, b As Handle) As Boolean
            Return a.Value = b.Value
        End Operator
        Public Shared Operator <>(a As Handle, b As Handle) As Boolean
            Return a.Value <> b.Value
        End Operator
    End Structure

    ''' <summary>Identifies a database-resident object; here it holds the object itself.</summary>
    Partial Public Structure ObjectId
        Implements IComparable(Of ObjectId)
        Friend ReadOnly Obj As DBObject
        Friend Sub New(o As DBObject)
            Obj = o
        End Sub
        Public Shared ReadOnly Property Null As ObjectId
            Get
                Return New ObjectId()
            End Get
        End Property
        Public ReadOnly Property IsNull As Boolean
            Get
                Return Obj Is Nothing
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return Obj IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property IsErased As Boolean
            Get
                Return Obj IsNot Nothing AndAlso Obj.IsErased
            End Get
        End Property
        Public ReadOnly Property IsEffectivelyErased As Boolean
            Get
                Return IsErased
            End Get
        End Property
        Public ReadOnly Property IsResident As Boolean
            Get
                Return Obj IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property Handle As Handle
            Get
                Return If(Obj Is Nothing, New Handle(0), Obj.Handle)
            End Get
        End Property
        Public ReadOnly Property Database As Database
            Get
                Return If(Obj Is Nothing, Nothing, Obj.Database)
            End Get
        End Property
        Public ReadOnly Property ObjectClass As RXClass
            Get
                Return If(Obj Is Nothing, Nothing, RXClass.GetClass(Obj.GetType()))
            End Get
        End Property
        Public ReadOnly Property OldIdPtr As IntPtr
            Get
                Return New IntPtr(Handle.Value)
            End Get
        End Property
        Public ReadOnly Property OldId As Long
            Get
                Return Handle.Value
            End Get
        End Property
        Public Function GetObject(mode As OpenMode) As DBObject
            Return GetObject(mode, False)
        End Function
        Public Function GetObject(mode As OpenMode, openErased As Boolean) As DBObject
            Return GetObject(mode, openErased, False)
        End Function
        Public Function GetObject(mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return Transaction.Open(Me, openErased)
        End Function
        Public Function [Open](mode As OpenMode) As DBObject
            Return Transaction.Open(Me, False)
        End Function
        Public Function [Open](mode As OpenMode, openErased As Boolean) As DBObject
            Return Transaction.Open(Me, openErased)
        End Function
        Public Function [Open](mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return Transaction.Open(Me, openErased)
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Handle.Value & ")"
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is ObjectId AndAlso CType(obj, ObjectId).Obj Is Me.Obj
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return If(Obj Is Nothing, 0, Obj.GetHashCode())
        End Function
        Public Function CompareTo(other As ObjectId) As Integer Implements IComparable(Of ObjectId).CompareTo
            Return Handle.Value.CompareTo(other.Handle.Value)
        End Function
        Public Shared Operator =(a As ObjectId, b As ObjectId) As Boolean
            Return a.Obj Is b.Obj
        End Operator
        Public Shared Operator <>(a As ObjectId, b As ObjectId) As Boolean
            Return a.Obj IsNot b.Obj
        End Operator
        Public Shared Operator <(a As ObjectId, b As ObjectId) As Boolean
            Return a.CompareTo(b) < 0
        End Operator
        Public Shared Operator >(a As ObjectId, b As ObjectId) As Boolean
            Return a.CompareTo(b) > 0
        End Operator
    End Structure

    Partial Public Class ObjectIdCollection
        Inherits System.Collections.ObjectModel.Collection(Of ObjectId)
        Public Sub New()
        End Sub
        Public Sub New(ids As ObjectId())
            For Each id In ids
                Add(id)
            Next
        End Sub
        Public Function ToArray() As ObjectId()
            Return Items.ToArray()
        End Function
        ''' <summary>Adds the id and returns its index, as the host's collection does.</summary>
        Public Shadows Function Add(value As ObjectId) As Integer
            MyBase.Add(value)
            Return Count - 1
        End Function
    End Class

    Partial Public Class DBObjectCollection
        Inherits System.Collections.ObjectModel.Collection(Of DBObject)
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Base of every database object: identity, owner, XData, extension dictionary.</summary>
    Partial Public MustInherit Class DBObject
        Inherits RXObject
        Friend Db As Database
        Friend HandleValue As Long
        Friend Owner As ObjectId
        Friend XDataList As New List(Of TypedValue)
        Friend ExtDict As ObjectId

        Public ReadOnly Property ObjectId As ObjectId
            Get
                Return If(Db Is Nothing, ObjectId.Null, New ObjectId(Me))
            End Get
        End Property
        Public ReadOnly Property Id As ObjectId
            Get
                Return ObjectId
            End Get
        End Property
        Public ReadOnly Property Handle As Handle
            Get
                Return New Handle(HandleValue)
            End Get
        End Property
        Public ReadOnly Property Database As Database
            Get
                Return Db
            End Get
        End Property
        Public Property OwnerId As ObjectId
            Get
                Return Owner
            End Get
            Set(value As ObjectId)
                Owner = value
            End Set
        End Property
        Public ReadOnly Property IsErased As Boolean
        Public ReadOnly Property IsWriteEnabled As Boolean
            Get
                Return True
            End Get
        End Property
        Public ReadOnly Property IsReadEnabled As Boolean
            Get
                Return True
            End Get
        End Property
        Public ReadOnly Property IsNotifyEnabled As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsNewObject As Boolean
            Get
                Return Db Is Nothing
            End Get
        End Property
        Public ReadOnly Property IsPersistent As Boolean
            Get
                Return Db IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property IsAProxy As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property ExtensionDictionary As ObjectId
            Get
                Return ExtDict
            End Get
        End Property
        Public Sub CreateExtensionDictionary()
            If Not ExtDict.IsNull Then Return
            If Db Is Nothing Then Throw New Exception(ErrorStatus.NotInDatabase)
            Dim d As New DBDictionary()
            ExtDict = Db.AddObject(d, ObjectId)
        End Sub
        Public Sub ReleaseExtensionDictionary()
            If ExtDict.IsNull Then Return
            Dim d = CType(ExtDict.Obj, DBDictionary)
            If d.Count > 0 Then Throw New Exception(ErrorStatus.ContainerNotEmpty)
            d.Erase()
            ExtDict = ObjectId.Null
        End Sub

        ''' <summary>Extended data: groups of (1001 application name, values…).</summary>
        Public Property XData As ResultBuffer
            Get
                If XDataList.Count = 0 Then Return Nothing
                Return New ResultBuffer(XDataList.ToArray())
            End Get
            Set(value As ResultBuffer)
                If value Is Nothing Then Return
                Dim groups = SplitXData(value.AsArray())
                For Each g In groups
                    Dim app = CStr(g(0).Value)
                    If Db IsNot Nothing AndAlso Not Db.RegAppTable.Has(app) Then Throw New Exception(ErrorStatus.RegappIdNotFound)
                    Dim existing = SplitXData(XDataList.ToArray())
                    Dim idx = existing.FindIndex(Function(e) String.Equals(CStr(e(0).Value), app, StringComparison.OrdinalIgnoreCase))
                    If idx >= 0 Then
                        If g.Count = 1 Then existing.RemoveAt(idx) Else existing(idx) = g
                    ElseIf g.Count > 1 Then
                        existing.Add(g)
                    End If
                    XDataList = existing.SelectMany(Function(e) e).ToList()
                Next
            End Set
        End Property
        Private Shared Function SplitXData(values As TypedValue()) As List(Of List(Of TypedValue))
            Dim groups As New List(Of List(Of TypedValue))
            For Each v In values
                If v.TypeCode = DxfCode.ExtendedDataRegAppName Then
                    groups.Add(New List(Of TypedValue) From {v})
                ElseIf groups.Count > 0 Then
                    groups(groups.Count - 1).Add(v)
                End If
            Next
            Return groups
        End Function
        Public Function GetXDataForApplication(applicationName As String) As ResultBuffer
            Dim g = SplitXData(XDataList.ToArray()).FirstOrDefault(Function(e) String.Equals(CStr(e(0).Value), applicationName, StringComparison.OrdinalIgnoreCase))
            Return If(g Is Nothing, Nothing, New ResultBuffer(g.ToArray()))
        End Function

        Public Sub UpgradeOpen()
        End Sub
        Public Sub DowngradeOpen()
        End Sub
        Public Sub UpgradeFromNotify()
        End Sub
        Public Sub DowngradeToNotify(wasWritable As Boolean)
        End Sub
        Public Sub Close()
        End Sub
        Public Sub Cancel()
        End Sub
        Public Sub RecordGraphicsModified(setModified As Boolean)
        End Sub

        Public Sub [Erase]()
            [Erase](True)
        End Sub
        Public Overridable Sub [Erase](erasing As Boolean)
            If Not erasing AndAlso Not IsErased Then Throw New Exception(ErrorStatus.WasNotErased)
            _IsErased = erasing
        End Sub

        Public Overrides Function Clone() As Object
            Dim c = CType(MemberwiseClone(), DBObject)
            c.Db = Nothing : c.HandleValue = 0 : c.Owner = ObjectId.Null : c.ExtDict = ObjectId.Null : c._IsErased = False
            c.XDataList = New List(Of TypedValue)(XDataList)
            c.CopyParts()
            Return c
        End Function
        ''' <summary>Copies the object's own mutable parts after a member-wise clone.</summary>
        Protected Friend Overridable Sub CopyParts()
        End Sub
        ''' <summary>Called when the object joins a database (sub-objects join with it).</summary>
        Protected Friend Overridable Sub OnAdded()
        End Sub
    End Class

    Partial Public Class HostApplicationServices
        Public Shared Property WorkingDatabase As Database
        Public Shared ReadOnly Property Current As New HostApplicationServices
        Public Function FindFile(fileName As String, db As Database, hint As FindFileHint) As String
            If File.Exists(fileName) Then Return Path.GetFullPath(fileName)
            Throw New Exception(ErrorStatus.FileNotFound)
        End Function
    End Class

    Public Enum FindFileHint
        [Default] = 0
        FontFile = 1
        CompiledShapeFile = 2
        TrueTypeFontFile = 3
        EmbeddedImageFile = 4
        XRefDrawing = 5
        PatternFile = 6
        ARXApplication = 7
        FontMapFile = 8
        UnderlayFile = 9
    End Enum

    Public Enum DwgVersion
        [Current] = 33
        AC1015 = 23
        AC1018 = 25
        AC1021 = 27
        AC1024 = 29
        AC1027 = 31
        AC1032 = 33
        Newest = 33
    End Enum

    Public Enum FileOpenMode
        OpenForReadAndReadShare = 1
        OpenForReadAndWriteNoShare = 2
        OpenForReadAndAllShare = 3
        OpenTryForReadShare = 4
    End Enum

    ''' <summary>The drawing database: every object by handle, the symbol tables and the named objects dictionary.</summary>
    Partial Public Class Database
        Inherits DisposableWrapper
        Friend ReadOnly Objects As New Dictionary(Of Long, DBObject)
        Private nextHandle As Long = 1
        Public ReadOnly Property BlockTableId As ObjectId
        Public ReadOnly Property LayerTableId As ObjectId
        Public ReadOnly Property RegAppTableId As ObjectId
        Public ReadOnly Property TextStyleTableId As ObjectId
        Public ReadOnly Property LinetypeTableId As ObjectId
        Public ReadOnly Property DimStyleTableId As ObjectId
        Public ReadOnly Property ViewTableId As ObjectId
        Public ReadOnly Property UcsTableId As ObjectId
        Public ReadOnly Property ViewportTableId As ObjectId
        Public ReadOnly Property NamedObjectsDictionaryId As ObjectId
        Public ReadOnly Property GroupDictionaryId As ObjectId
        Public ReadOnly Property LayoutDictionaryId As ObjectId
        Public ReadOnly Property TransactionManager As TransactionManager
        Public Property Filename As String = ""
        Public Property OriginalFileName As String = ""
        Public Property Clayer As ObjectId
        Public Property Textstyle As ObjectId
        Public Property Tablestyle As ObjectId
        Public Property Celtype As ObjectId
        Public Property Cecolor As Color = Color.FromColorIndex(ColorMethod.ByLayer, 256)
        Public Property Celweight As LineWeight = LineWeight.ByLayer
        Public Property Textsize As Double = 2.5
        Public Property Ltscale As Double = 1
        Public Property Celtscale As Double = 1
        Public Property Pdmode As Integer
        Public Property Pdsize As Double
        Public Property Insunits As UnitsValue = UnitsValue.Millimeters
        Public Property Lunits As Integer = 2
        Public Property Luprec As Integer = 4
        Public Property Angbase As Double
        Public Property Angdir As Boolean
        Public Property TileMode As Boolean = True
        Public Property Ucsorg As Point3d
        Public Property Ucsxdir As Vector3d = Vector3d.XAxis
        Public Property Ucsydir As Vector3d = Vector3d.YAxis
        Public Property Orthomode As Boolean
        Public Property Dimscale As Double = 1
        Public Property Cannoscale As Object
        Public Property Thickness As Double
        Public Property Elevation As Double
        Public Property Plinewid As Double
        Public Property Limmin As Point2d
        Public Property Limmax As Point2d = New Point2d(420, 297)

        Public Sub New()
            Me.New(True, False)
        End Sub
        Public Sub New(buildDefaultDrawing As Boolean, noDocument As Boolean)
            _TransactionManager = New TransactionManager(Me)
            Dim bt As New BlockTable()
            _BlockTableId = AddObject(bt, ObjectId.Null)
            _LayerTableId = AddObject(New LayerTable(), ObjectId.Null)
            _RegAppTableId = AddObject(New RegAppTable(), ObjectId.Null)
            _TextStyleTableId = AddObject(New TextStyleTable(), ObjectId.Null)
            _LinetypeTableId = AddObject(New LinetypeTable(), ObjectId.Null)
            _DimStyleTableId = AddObject(New DimStyleTable(), ObjectId.Null)
            _ViewTableId = AddObject(New ViewTable(), ObjectId.Null)
            _UcsTableId = AddObject(New UcsTable(), ObjectId.Null)
            _ViewportTableId = AddObject(New ViewportTable(), ObjectId.Null)
            Dim nod As New DBDictionary()
            _NamedObjectsDictionaryId = AddObject(nod, ObjectId.Null)
            _GroupDictionaryId = nod.SetAt("ACAD_GROUP", New DBDictionary())
            _LayoutDictionaryId = nod.SetAt("ACAD_LAYOUT", New DBDictionary())
            If buildDefaultDrawing Then
                bt.Add(New BlockTableRecord() With {.Name = BlockTableRecord.ModelSpace})
                bt.Add(New BlockTableRecord() With {.Name = BlockTableRecord.PaperSpace})
                _Clayer = LayerTable.Add(New LayerTableRecord() With {.Name = "0", .Color = Color.FromColorIndex(ColorMethod.ByAci, 7)})
                RegAppTable.Add(New RegAppTableRecord() With {.Name = "ACAD"})
                _Textstyle = TextStyleTable.Add(New TextStyleTableRecord() With {.Name = "Standard"})
                LinetypeTable.Add(New LinetypeTableRecord() With {.Name = "ByBlock"})
                _Celtype = LinetypeTable.Add(New LinetypeTableRecord() With {.Name = "ByLayer"})
                LinetypeTable.Add(New LinetypeTableRecord() With {.Name = "Continuous"})
                DimStyleTable.Add(New DimStyleTableRecord() With {.Name = "Standard"})
            End If
            If HostApplicationServices.WorkingDatabase Is Nothing Then HostApplicationServices.WorkingDatabase = Me
        End Sub

        ''' <summary>Gives the object a handle and makes it resident, owned by owner.</summary>
        Friend Function AddObject(obj As DBObject, owner As ObjectId) As ObjectId
            If obj.Db IsNot Nothing Then
                If obj.Db Is Me Then Return obj.ObjectId
                Throw New Exception(ErrorStatus.AlreadyInDb)
            End If
            obj.Db = Me
            obj.HandleValue = nextHandle
            nextHandle += 1
            obj.Owner = owner
            Objects(obj.HandleValue) = obj
            obj.OnAdded()
            Return obj.ObjectId
        End Function

        Friend ReadOnly Property BlockTable As BlockTable
            Get
                Return CType(BlockTableId.Obj, BlockTable)
            End Get
        End Property
        Friend ReadOnly Property LayerTable As LayerTable
            Get
                Return CType(LayerTableId.Obj, LayerTable)
            End Get
        End Property
        Friend ReadOnly Property RegAppTable As RegAppTable
            Get
                Return CType(RegAppTableId.Obj, RegAppTable)
            End Get
        End Property
        Friend ReadOnly Property TextStyleTable As TextStyleTable
            Get
                Return CType(TextStyleTableId.Obj, TextStyleTable)
            End Get
        End Property
        Friend ReadOnly Property LinetypeTable As LinetypeTable
            Get
                Return CType(LinetypeTableId.Obj, LinetypeTable)
            End Get
        End Property
        Friend ReadOnly Property DimStyleTable As DimStyleTable
            Get
                Return CType(DimStyleTableId.Obj, DimStyleTable)
            End Get
        End Property
        Friend ReadOnly Property ModelSpace As BlockTableRecord
            Get
                Return CType(BlockTable(BlockTableRecord.ModelSpace).Obj, BlockTableRecord)
            End Get
        End Property

        Public ReadOnly Property CurrentSpaceId As ObjectId
            Get
                Return BlockTable(BlockTableRecord.ModelSpace)
            End Get
        End Property
        Public ReadOnly Property ByLayerLinetype As ObjectId
            Get
                Return LinetypeTable("ByLayer")
            End Get
        End Property
        Public ReadOnly Property ByBlockLinetype As ObjectId
            Get
                Return LinetypeTable("ByBlock")
            End Get
        End Property
        Public ReadOnly Property ContinuousLinetype As ObjectId
            Get
                Return LinetypeTable("Continuous")
            End Get
        End Property
        Public ReadOnly Property LayerZero As ObjectId
            Get
                Return LayerTable("0")
            End Get
        End Property

        ''' <summary>Extents of model space's entities.</summary>
        Public ReadOnly Property Extmin As Point3d
            Get
                Return ModelExtents().MinPoint
            End Get
        End Property
        Public ReadOnly Property Extmax As Point3d
            Get
                Return ModelExtents().MaxPoint
            End Get
        End Property
        Private Function ModelExtents() As Extents3d
            Return SpaceExtents(BlockTableRecord.ModelSpace)
        End Function
        Private Function SpaceExtents(space As String) As Extents3d
            Dim e As New Extents3d()
            Dim any = False
            For Each id As ObjectId In CType(BlockTable(space).Obj, BlockTableRecord)
                Try
                    e.AddExtents(CType(id.Obj, Entity).GeometricExtents) : any = True
                Catch ex As Exception
                End Try
            Next
            If Not any Then Return New Extents3d(New Point3d(1.0E+20, 1.0E+20, 1.0E+20), New Point3d(-1.0E+20, -1.0E+20, -1.0E+20))
            Return e
        End Function
        ''' <summary>Extents of paper space's entities.</summary>
        Public ReadOnly Property Pextmin As Point3d
            Get
                Return SpaceExtents(BlockTableRecord.PaperSpace).MinPoint
            End Get
        End Property
        Public ReadOnly Property Pextmax As Point3d
            Get
                Return SpaceExtents(BlockTableRecord.PaperSpace).MaxPoint
            End Get
        End Property
        Public Sub UpdateExt(doBestFit As Boolean)
        End Sub

        Public Function TryGetObjectId(objHandle As Handle, ByRef id As ObjectId) As Boolean
            Dim o As DBObject = Nothing
            If Objects.TryGetValue(objHandle.Value, o) Then
                id = o.ObjectId
                Return True
            End If
            id = ObjectId.Null
            Return False
        End Function
        Public Function GetObjectId(createIfNotFound As Boolean, objHandle As Handle, identifier As Integer) As ObjectId
            Dim id As ObjectId
            If TryGetObjectId(objHandle, id) Then Return id
            Throw New Exception(ErrorStatus.UnknownHandle)
        End Function

        ''' <summary>Reads a drawing in the stand-in's text format (see DrawingFile.vb).</summary>
        Public Sub ReadDwgFile(fileName As String, mode As FileOpenMode, allowCPConversion As Boolean, password As String)
            If Not File.Exists(fileName) Then Throw New Exception(ErrorStatus.FileNotFound)
            Load(fileName)
        End Sub
        Public Sub ReadDwgFile(fileName As String, mode As FileShare, allowCPConversion As Boolean, password As String)
            ReadDwgFile(fileName, FileOpenMode.OpenForReadAndAllShare, allowCPConversion, password)
        End Sub
        Public Sub SaveAs(fileName As String, version As DwgVersion)
            Using w As New StreamWriter(fileName)
                Save(w, False)
            End Using
            Filename = fileName
        End Sub
        Public Sub SaveAs(fileName As String, bBakAndRename As Boolean, version As DwgVersion, security As Object)
            SaveAs(fileName, version)
        End Sub
        Public Sub CloseInput(closeFile As Boolean)
        End Sub
    End Class

    ''' <summary>A transaction: objects opened in it are the live objects; Abort drops the objects it added.</summary>
    Partial Public Class Transaction
        Inherits DisposableWrapper
        Friend ReadOnly Manager As TransactionManager
        Friend ReadOnly Added As New List(Of DBObject)
        Private done As Boolean
        Friend Sub New(manager As TransactionManager)
            Me.Manager = manager
        End Sub
        Public ReadOnly Property TransactionManager As TransactionManager
            Get
                Return Manager
            End Get
        End Property
        Friend Shared Function Open(id As ObjectId, openErased As Boolean) As DBObject
            If id.IsNull Then Throw New Exception(ErrorStatus.NullObjectId)
            If id.Obj.IsErased AndAlso Not openErased Then Throw New Exception(ErrorStatus.WasErased)
            Return id.Obj
        End Function
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return Open(id, False)
        End Function
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
            Return Open(id, openErased)
        End Function
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return Open(id, openErased)
        End Function
        Public Function GetAllObjects() As DBObjectCollection
            Dim c As New DBObjectCollection()
            For Each o In Added
                c.Add(o)
            Next
            Return c
        End Function
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
            If add Then
                If Not Added.Contains(obj) Then Added.Add(obj)
            Else
                Added.Remove(obj)
            End If
        End Sub
        Public Sub Commit()
            If done Then Throw New Exception(ErrorStatus.InvalidContext)
            done = True
            Manager.EndTransaction(Me, True)
        End Sub
        Public Sub Abort()
            If done Then Return
            done = True
            Manager.EndTransaction(Me, False)
        End Sub
        Protected Overrides Sub OnDispose()
            Abort()
        End Sub
    End Class

    Partial Public Class OpenCloseTransaction
        Inherits Transaction
        Friend Sub New(manager As TransactionManager)
            MyBase.New(manager)
        End Sub
    End Class

    Partial Public Class TransactionManager
        Inherits DisposableWrapper
        Friend ReadOnly Db As Database
        Private ReadOnly stack As New List(Of Transaction)
        Friend Sub New(db As Database)
            Me.Db = db
        End Sub
        Public Overridable Function StartTransaction() As Transaction
            Dim t As New Transaction(Me)
            stack.Add(t)
            Return t
        End Function
        Public Function StartOpenCloseTransaction() As OpenCloseTransaction
            Dim t As New OpenCloseTransaction(Me)
            stack.Add(t)
            Return t
        End Function
        Public ReadOnly Property TopTransaction As Transaction
            Get
                Return If(stack.Count = 0, Nothing, stack(stack.Count - 1))
            End Get
        End Property
        Public ReadOnly Property NumberOfActiveTransactions As Integer
            Get
                Return stack.Count
            End Get
        End Property
        Friend Sub EndTransaction(t As Transaction, commit As Boolean)
            If commit Then
                ' objects a committed inner transaction added belong to the outer one now
                Dim i = stack.IndexOf(t)
                If i > 0 Then stack(i - 1).Added.AddRange(t.Added)
            Else
                For Each o In t.Added
                    If Not o.IsErased AndAlso o.Db IsNot Nothing Then o.Erase()
                Next
            End If
            stack.Remove(t)
        End Sub
        Public Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return Transaction.Open(id, False)
        End Function
        Public Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
            Return Transaction.Open(id, openErased)
        End Function
        Public Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return Transaction.Open(id, openErased)
        End Function
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
            If TopTransaction Is Nothing Then Throw New Exception(ErrorStatus.InvalidContext)
            TopTransaction.AddNewlyCreatedDBObject(obj, add)
        End Sub
        Public Sub QueueForGraphicsFlush()
        End Sub
        Public Sub FlushGraphics()
        End Sub
        Public Sub EnableGraphicsFlush(doEnable As Boolean)
        End Sub
    End Class

    Public Enum UnitsValue
        Undefined = 0
        Inches = 1
        Feet = 2
        Miles = 3
        Millimeters = 4
        Centimeters = 5
        Meters = 6
        Kilometers = 7
    End Enum

    Public Enum LineWeight
        ByLineWeightDefault = -3
        ByBlock = -2
        ByLayer = -1
        LineWeight000 = 0
        LineWeight005 = 5
        LineWeight009 = 9
        LineWeight013 = 13
        LineWeight015 = 15
        LineWeight018 = 18
        LineWeight020 = 20
        LineWeight025 = 25
        LineWeight030 = 30
        LineWeight035 = 35
        LineWeight040 = 40
        LineWeight050 = 50
        LineWeight053 = 53
        LineWeight060 = 60
        LineWeight070 = 70
        LineWeight080 = 80
        LineWeight090 = 90
        LineWeight100 = 100
        LineWeight106 = 106
        LineWeight120 = 120
        LineWeight140 = 140
        LineWeight158 = 158
        LineWeight200 = 200
        LineWeight211 = 211
    End Enum

    ''' <summary>DXF group codes (the ones XData, Xrecords and selection filters use).</summary>
    Public Enum DxfCode
        Invalid = -9999
        XDictionary = -6
        PReactors = -5
        [Operator] = -4
        XDataStart = -3
        FirstEntityId = -2
        HeaderId = -2
        [End] = -1
        Start = 0
        Text = 1
        XRefPath = 1
        ShapeName = 2
        BlockName = 2
        AttributeTag = 2
        SymbolTableName = 2
        MlineStyleName = 2
        SymbolTableRecordName = 2
        AttributePrompt = 3
        DimStyleName = 3
        LinetypeProse = 3
        TextFontFile = 3
        Description = 3
        DimPostString = 3
        TextBigFontFile = 4
        DimensionAlternativePrefixSuffix = 4
        CLShapeName = 4
        SymbolTableRecordComments = 4
        Handle = 5
        DimensionBlock = 5
        LinetypeName = 6
        DimBlk1 = 6
        TextStyleName = 7
        DimBlk2 = 7
        LayerName = 8
        CLShapeText = 9
        XCoordinate = 10
        YCoordinate = 20
        ZCoordinate = 30
        Elevation = 38
        Thickness = 39
        Real = 40
        TxtSize = 40
        ViewportHeight = 40
        TxtStyleXScale = 41
        ViewWidth = 41
        ViewportAspect = 41
        TxtStylePSize = 42
        ViewLensLength = 42
        ViewFrontClip = 43
        ViewBackClip = 44
        ShapeXOffset = 44
        ShapeYOffset = 45
        ViewHeight = 45
        ShapeScale = 46
        PixelScale = 47
        LinetypeScale = 48
        DashLength = 49
        MlineOffset = 49
        LinetypeElement = 49
        Angle = 50
        ViewportSnapAngle = 50
        ViewportTwist = 51
        Visibility = 60
        LayerLinetype = 61
        Color = 62
        HasSubentities = 66
        ViewportVisibility = 67
        ViewportActive = 68
        ViewportNumber = 69
        Int16 = 70
        ViewMode = 71
        CircleSides = 72
        ViewportZoom = 73
        ViewportIcon = 74
        ViewportSnap = 75
        ViewportGrid = 76
        ViewportSnapStyle = 77
        ViewportSnapPair = 78
        RegAppFlags = 71
        TxtStyleFlags = 71
        LinetypeAlign = 72
        LinetypePdc = 73
        Int32 = 90
        VertexIdentifier = 91
        Subclass = 100
        EmbeddedObjectStart = 101
        ControlString = 102
        DimVarHandle = 105
        UcsOrg = 110
        UcsOrientationX = 111
        UcsOrientationY = 112
        XReal = 140
        ViewBrightness = 141
        ViewContrast = 142
        Int64 = 160
        XInt16 = 170
        NormalX = 210
        NormalY = 220
        NormalZ = 230
        XXInt16 = 270
        Int8 = 280
        RenderMode = 281
        Bool = 290
        XTextString = 300
        BinaryChunk = 310
        ArbitraryHandle = 320
        SoftPointerId = 330
        HardPointerId = 340
        SoftOwnershipId = 350
        HardOwnershipId = 360
        LineWeight = 370
        PlotStyleNameType = 380
        PlotStyleNameId = 390
        ExtendedInt16 = 400
        LayoutName = 410
        ColorRgb = 420
        ColorName = 430
        Alpha = 440
        GradientObjType = 450
        GradientPatType = 451
        GradientTintType = 452
        GradientColCount = 453
        GradientAngle = 460
        GradientShift = 461
        GradientTintVal = 462
        GradientColVal = 463
        GradientName = 470
        Comment = 999
        ExtendedDataAsciiString = 1000
        ExtendedDataRegAppName = 1001
        ExtendedDataControlString = 1002
        ExtendedDataLayerName = 1003
        ExtendedDataBinaryChunk = 1004
        ExtendedDataHandle = 1005
        ExtendedDataXCoordinate = 1010
        ExtendedDataWorldXCoordinate = 1011
        ExtendedDataWorldXDisp = 1012
        ExtendedDataWorldXDir = 1013
        ExtendedDataYCoordinate = 1020
        ExtendedDataWorldYCoordinate = 1021
        ExtendedDataWorldYDisp = 1022
        ExtendedDataWorldYDir = 1023
        ExtendedDataZCoordinate = 1030
        ExtendedDataWorldZCoordinate = 1031
        ExtendedDataWorldZDisp = 1032
        ExtendedDataWorldZDir = 1033
        ExtendedDataReal = 1040
        ExtendedDataDist = 1041
        ExtendedDataScale = 1042
        ExtendedDataInteger16 = 1070
        ExtendedDataInteger32 = 1071
    End Enum

    ''' <summary>One (group code, value) pair.</summary>
    Partial Public Structure TypedValue
        Public ReadOnly Property TypeCode As Short
        Public ReadOnly Property Value As Object
        Public Sub New(typeCode As Integer)
            Me.TypeCode = CShort(typeCode)
        End Sub
        Public Sub New(typeCode As Integer, value As Object)
            Me.TypeCode = CShort(typeCode)
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return "(" & TypeCode & "," & Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture) & ")"
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            If Not TypeOf obj Is TypedValue Then Return False
            Dim o = CType(obj, TypedValue)
            Return o.TypeCode = TypeCode AndAlso Object.Equals(o.Value, Value)
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return TypeCode Xor If(Value Is Nothing, 0, Value.GetHashCode())
        End Function
        Public Shared Operator =(a As TypedValue, b As TypedValue) As Boolean
            Return a.Equals(b)
        End Operator
        Public Shared Operator <>(a As TypedValue, b As TypedValue) As Boolean
            Return Not a.Equals(b)
        End Operator
    End Structure

    ''' <summary>A list of TypedValues.</summary>
    Partial Public Class ResultBuffer
        Inherits DisposableWrapper
        Implements IEnumerable
        Private ReadOnly values As New List(Of TypedValue)
        Public Sub New()
        End Sub
        Public Sub New(ParamArray values As TypedValue())
            Me.values.AddRange(values)
        End Sub
        Public Sub Add(value As TypedValue)
            values.Add(value)
        End Sub
        Public Function AsArray() As TypedValue()
            Return values.ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return values.GetEnumerator()
        End Function
        Public Overrides Function ToString() As String
            Return "(" & String.Join("", values.Select(Function(v) v.ToString())) & ")"
        End Function
    End Class
End Namespace
