' Stand-in for the CAD host's runtime namespace (the real host API is not to be had):
' the plug-in hooks, command attributes, the host's exception and run-time classes.
#If ACAD Then
Namespace Autodesk.AutoCAD.Runtime
#Else
Namespace Teigha.Runtime
#End If
    ''' <summary>The plug-in's load/unload hooks, called by the host.</summary>
    Partial Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    <Flags>
    Public Enum CommandFlags
        Modal = 0
        Transparent = 1
        UsePickSet = 2
        Redraw = 4
        NoPerspective = 8
        NoMultiple = 16
        NoTileMode = 32
        NoPaperSpace = 64
        NoOem = 256
        Undefined = 512
        InProgress = 1024
        Defun = 2048
        NoNewStack = 65536
        NoInternalLock = 131072
        DocReadLock = 524288
        DocExclusiveLock = 1048576
        Session = &H200000
        Interruptible = &H400000
        NoHistory = &H800000
        NoUndoMarker = &H1000000
        NoBlockEditor = &H2000000
    End Enum

    ''' <summary>Marks a method as a command the host registers under GlobalName.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Partial Public NotInheritable Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public ReadOnly Property LocalizedNameId As String
        Public ReadOnly Property GroupName As String
        Public ReadOnly Property Flags As CommandFlags
        Public Property HelpFileName As String
        Public Property HelpTopic As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
        Public Sub New(globalName As String, flags As CommandFlags)
            Me.GlobalName = globalName
            Me.Flags = flags
        End Sub
        Public Sub New(groupName As String, globalName As String, flags As CommandFlags)
            Me.GroupName = groupName
            Me.GlobalName = globalName
            Me.Flags = flags
        End Sub
        Public Sub New(groupName As String, globalName As String, localizedNameId As String, flags As CommandFlags)
            Me.GroupName = groupName
            Me.GlobalName = globalName
            Me.LocalizedNameId = localizedNameId
            Me.Flags = flags
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly, AllowMultiple:=True)>
    Partial Public NotInheritable Class CommandClassAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly)>
    Partial Public NotInheritable Class ExtensionApplicationAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Partial Public NotInheritable Class LispFunctionAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class

    Public Enum ErrorStatus
        OK = 0
        NotImplementedYet = 1
        NotApplicable = 2
        InvalidInput = 3
        AmbiguousInput = 4
        AmbiguousOutput = 5
        OutOfMemory = 6
        BufferTooSmall = 7
        InvalidOpenState = 8
        EntityInInactiveLayout = 9
        HandleExists = 10
        NullHandle = 11
        BrokenHandle = 12
        UnknownHandle = 13
        HandleInUse = 14
        NullObjectPointer = 15
        NullObjectId = 16
        NullBlockName = 17
        ContainerNotEmpty = 18
        NullEntityPointer = 20
        IllegalEntityType = 21
        KeyNotFound = 22
        DuplicateKey = 23
        InvalidIndex = 24
        DuplicateIndex = 25
        AlreadyInDb = 26
        OutOfDisk = 27
        DeletedEntry = 28
        NegativeValueNotAllowed = 29
        InvalidExtents = 30
        InvalidAdsName = 31
        InvalidSymbolTableName = 32
        InvalidKey = 33
        WrongObjectType = 34
        WrongDatabase = 35
        ObjectToBeDeleted = 36
        InvalidDwgVersion = 37
        AnonymousEntry = 38
        IllegalReplacement = 39
        EndOfObject = 40
        EndOfFile = 41
        IsReading = 42
        IsWriting = 43
        NotOpenForRead = 44
        NotOpenForWrite = 45
        NotThatKindOfClass = 46
        InvalidBlockName = 47
        MissingDxfField = 48
        DuplicateDxfField = 49
        InvalidDxfCode = 50
        InvalidResBuf = 51
        BadDxfSequence = 52
        FilerError = 53
        VertexAfterFace = 54
        InvalidFaceVertexIndex = 55
        InvalidMeshVertexIndex = 56
        OtherObjectsBusy = 57
        MustFirstAddBlockToDb = 58
        CannotNestBlockDefs = 59
        DwgRecoveredOK = 60
        DwgNotRecoverable = 61
        DxfPartiallyRead = 62
        DxfReadAborted = 63
        DxbPartiallyRead = 64
        DwgCRCDoesNotMatch = 65
        DwgSentinelDoesNotMatch = 66
        DwgObjectImproperlyRead = 67
        NoInputFiler = 68
        DwgNeedsAFullSave = 69
        DxbReadAborted = 70
        FileLockedByACAD = 71
        FileAccessErr = 72
        FileSystemErr = 73
        FileInternalErr = 74
        FileTooManyOpen = 75
        FileNotFound = 76
        DwkLockFileFound = 77
        WasErased = 78
        PermanentlyErased = 79
        WasOpenForRead = 80
        WasOpenForWrite = 81
        WasOpenForUndo = 82
        WasNotifying = 83
        WasOpenForNotify = 84
        OnLockedLayer = 85
        MustOpenThruOwner = 86
        SubentitiesStillOpen = 87
        AtMaxReaders = 88
        IsWriteProtected = 89
        IsXRefObject = 90
        NotAnEntity = 91
        HadMultipleReaders = 92
        DuplicateRecordName = 93
        XRefDependent = 94
        SelfReference = 95
        MissingSymbolTable = 96
        MissingSymbolTableRec = 97
        WasNotOpenForWrite = 98
        CloseWasNotifying = 99
        CloseModifyAborted = 100
        ClosePartialFailure = 101
        CloseFailObjectDamaged = 102
        CannotBeErasedByCaller = 103
        CannotBeResurrected = 104
        WasNotErased = 105
        InsertAfter = 106
        FixedAllErrors = 107
        NotInDatabase = 110
        RegappIdNotFound = 217
        NotInGroup = 180
        InvalidContext = 400
        UserBreak = 5013
    End Enum

    ''' <summary>The host's exception, carrying an ErrorStatus.</summary>
    Partial Public Class Exception
        Inherits System.Exception
        Public ReadOnly Property ErrorStatus As ErrorStatus
        Public Sub New()
            Me.New(ErrorStatus.OK)
        End Sub
        Public Sub New(errorStatus As ErrorStatus)
            MyBase.New("e" & errorStatus.ToString())
            Me.ErrorStatus = errorStatus
        End Sub
        Public Sub New(errorStatus As ErrorStatus, message As String)
            MyBase.New(message)
            Me.ErrorStatus = errorStatus
        End Sub
    End Class

    ''' <summary>Base of the host's wrapped objects; here nothing is native, so Dispose only marks.</summary>
    Partial Public MustInherit Class DisposableWrapper
        Implements IDisposable
        Public ReadOnly Property IsDisposed As Boolean
        Public Overridable ReadOnly Property UnmanagedObject As IntPtr
            Get
                Return IntPtr.Zero
            End Get
        End Property
        Public Overridable ReadOnly Property AutoDelete As Boolean
            Get
                Return True
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            If IsDisposed Then Return
            OnDispose()
            _IsDisposed = True
        End Sub
        Protected Overridable Sub OnDispose()
        End Sub
        Public Shared Operator =(a As DisposableWrapper, b As DisposableWrapper) As Boolean
            Return Object.ReferenceEquals(a, b)
        End Operator
        Public Shared Operator <>(a As DisposableWrapper, b As DisposableWrapper) As Boolean
            Return Not Object.ReferenceEquals(a, b)
        End Operator
    End Class

    Partial Public MustInherit Class RXObject
        Inherits DisposableWrapper
        Public Shared Function GetClass(type As Type) As RXClass
            Return RXClass.GetClass(type)
        End Function
        Public Overridable Function GetRXClass() As RXClass
            Return RXClass.GetClass(Me.GetType())
        End Function
        Public Overridable Function Clone() As Object
            Return MemberwiseClone()
        End Function
    End Class

    ''' <summary>Run-time class of a host object: the .NET type with the host's names.</summary>
    Partial Public NotInheritable Class RXClass
        Inherits RXObject
        Friend ReadOnly Type As Type
        Private Shared ReadOnly cache As New Dictionary(Of Type, RXClass)
        Private Sub New(t As Type)
            Type = t
        End Sub
        Public Shared Function GetClass(type As Type) As RXClass
            SyncLock cache
                Dim c As RXClass = Nothing
                If Not cache.TryGetValue(type, c) Then
                    c = New RXClass(type)
                    cache(type) = c
                End If
                Return c
            End SyncLock
        End Function
        Private Shared ReadOnly dxf As New Dictionary(Of String, String) From {
            {"Polyline", "LWPOLYLINE"}, {"Polyline2d", "POLYLINE"}, {"Polyline3d", "POLYLINE"}, {"DBText", "TEXT"},
            {"DBPoint", "POINT"}, {"BlockReference", "INSERT"}, {"AttributeReference", "ATTRIB"},
            {"AttributeDefinition", "ATTDEF"}, {"DBDictionary", "DICTIONARY"}, {"Vertex2d", "VERTEX"},
            {"PolylineVertex3d", "VERTEX"}, {"Table", "ACAD_TABLE"}, {"Xrecord", "XRECORD"}}
        Private Shared ReadOnly cls As New Dictionary(Of String, String) From {
            {"Polyline", "AcDbPolyline"}, {"Polyline2d", "AcDb2dPolyline"}, {"Polyline3d", "AcDb3dPolyline"},
            {"Vertex2d", "AcDb2dVertex"}, {"PolylineVertex3d", "AcDb3dPolylineVertex"}, {"DBText", "AcDbText"},
            {"DBPoint", "AcDbPoint"}, {"DBDictionary", "AcDbDictionary"}, {"DBObject", "AcDbObject"}}
        Public ReadOnly Property Name As String
            Get
                Dim n As String = Nothing
                If cls.TryGetValue(Type.Name, n) Then Return n
                Return "AcDb" & Type.Name
            End Get
        End Property
        Public ReadOnly Property DxfName As String
            Get
                Dim n As String = Nothing
                If dxf.TryGetValue(Type.Name, n) Then Return n
                Return Type.Name.ToUpperInvariant()
            End Get
        End Property
        Public ReadOnly Property MyParent As RXClass
            Get
                Return If(Type.BaseType Is Nothing, Nothing, GetClass(Type.BaseType))
            End Get
        End Property
        Public Function IsDerivedFrom(other As RXClass) As Boolean
            Return other IsNot Nothing AndAlso other.Type.IsAssignableFrom(Type)
        End Function
        Public Overrides Function ToString() As String
            Return Name
        End Function
        Public Shared Operator =(a As RXClass, b As RXClass) As Boolean
            Return Object.ReferenceEquals(a, b)
        End Operator
        Public Shared Operator <>(a As RXClass, b As RXClass) As Boolean
            Return Not Object.ReferenceEquals(a, b)
        End Operator
    End Class
End Namespace
