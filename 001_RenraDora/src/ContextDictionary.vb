' Runs a numbering pass over selected boundary entities in the active AutoCAD drawing. The main
' ReduceProject(ids, token) builds a StubTable with vertices for each boundary, puts the tables in
' order and picks a start vertex per outline, numbers vertices against the shared points list,
' builds segment entities, optionally removes entities no longer used, and shows a report. The
' stages share module fields: fp goes to every BuilderToken lookup of group, layer and style
' names, fs is reset each run and picks text or plain numbering, and logPosition and timerPosition
' steer the table order and the start-vertex rule. Most steps find a vertex by the position
' fe.OrderBookmark returns within points, so points must already hold what earlier stages
' appended, and drawing changes go through transactions from DiskSet.ReduceProject opened per
' boundary, per table or per pass.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

''' <summary>
''' Module members are shared for the whole process, so fields such as fs and logPosition keep their
''' values from one run to the next until a routine sets them again; fs is set at the start of each
''' main run, and logPosition only by the parameterless DisposeAspect.
''' </summary>
Module ContextDictionary
    Private Const lockInitialized As Integer = 14
    ''' <summary>
    ''' These constants share their names with those in the nested OptionsList class, but several
    ''' values differ (urlInstance is 6 here and 5 there, wrapperSet 5 and 7, urlID 0 and 4,
    ''' optionsInstance 0 and 6), so an unqualified name in this module gets the values here and
    ''' OptionsList must be named to get the others.
    ''' </summary>
    Public Const logSet As Integer = 1
    Public Const windowCollection As Integer = 2
    Public Const outputID As Integer = 3
    Public Const urlInstance As Integer = 6
    Public Const optionsInstance As Integer = 0
    Public Const wrapperSet As Integer = 5
    ''' <summary>
    ''' The six object fields fe to fj are each created once in Sub New and are not reassigned
    ''' anywhere in this module; the routines below call through fe directly.
    ''' </summary>
    Public fe As ClientEventArgs
    Public ff As ResourceQueue
    Public fg As Directory
    Public fh As CommandLayout
    Public fi As ConfigQueue
    Public fj As BookmarkContext
    Public Const urlID As Integer = 0
    Public fk As Boolean
    Public fl As String
    Public fm As String
    Public fn As System.DateTime
    Public windowHeader As Integer
    Public fo As Boolean
    ''' <summary>
    ''' fp is sized in Sub New and is the first argument of every BuilderToken.ReduceProject call in
    ''' this module, each paired with a freshly built args array and Nothing.
    ''' </summary>
    Public fp As Object
    ''' <summary>
    ''' timerPosition is read only by the table-ordering function, where it selects one of four
    ''' start-vertex rules; no routine in this module assigns it, and a value that matches none of
    ''' the four leaves no start index stored for that outline.
    ''' </summary>
    Public timerPosition As Integer
    Public fq As String
    ''' <summary>
    ''' logPosition is set by the parameterless DisposeAspect and is passed, with the tables, to
    ''' fe.ReduceProject at the top of the table-ordering function; as an Integer field it holds 0
    ''' until the first assignment.
    ''' </summary>
    Public logPosition As Integer
    Friend fr As ObjectId
    ''' <summary>
    ''' fs is reset at the start of each main run and set again only in two TypeParcel branches; the
    ''' numbering routines read it to choose text numbers (string 7747 joined with a counter) over
    ''' plain numbers, and the ten-argument overload also reads it to walk item lists.
    ''' </summary>
    Public fs As Boolean
    Public ft As List(Of ObjectId)
    Public Const addressInstance As Integer = -100

    Private Declare Function GetUserDefaultLCID Lib "kernel32" () As Long
    Private Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal locale As Long, ByVal lcType As Long, ByVal lcData As String, ByVal dataLength As Long) As Long
    Private Declare Function GetThreadLocale Lib "KERNEL32" () As Long
    ''' <summary>
    ''' Declared under the name ReduceProject but bound to the SetFocus entry point of user32, so a
    ''' call to ContextDictionary.ReduceProject with a single IntPtr argument reaches Win32 SetFocus
    ''' rather than any of the other ReduceProject overloads in this module.
    ''' </summary>
    Public Declare Function ReduceProject Lib "user32" Alias "SetFocus" (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Function ShowOpen Lib "RumbFunc" () As String
    Private Declare Function GetSystemDefaultLCID Lib "KERNEL32" () As Long
    Private Declare Function UpdateWindow Lib "user32" (ByVal hwnd As Long) As Long

    ''' <summary>
    ''' A Module's Sub New is its shared constructor: it runs once, before the first use of any
    ''' member, so the object fields exist before ack, the main run or any other routine reads them.
    ''' Each Boolean here is a DriveQueue integer compared with 0, so any nonzero value gives True;
    ''' the same pattern recurs throughout the module.
    ''' </summary>
    Sub New()
        fe = New ClientEventArgs()
        ff = New ResourceQueue()
        fg = New Directory()
        fh = New CommandLayout()
        fi = New ConfigQueue()
        fj = New BookmarkContext()
        fk = DriveQueue.ReduceProject(67948) <> 0
        fl = ""
        fm = ""
        IconLoader.ReduceProject(fn, DriveQueue.ReduceProject(67952), DriveQueue.ReduceProject(67956), DriveQueue.ReduceProject(67960))
        windowHeader = DriveQueue.ReduceProject(67964)
        fo = DriveQueue.ReduceProject(67968) <> 0
        ' New Object(n - 1) {} gives an array of n elements, because VB array bounds are upper
        ' indexes; for n = 3 the indexes are 0, 1 and 2, and n = 0 gives an empty array.
        fp = New Object(DriveQueue.ReduceProject(67972) - 1) {}
        ft = FileSite.ReduceProject()
    End Sub

    ''' <summary>
    ''' Pairs five group names with five layer names and passes each pair to SelectGroupLayer, then
    ''' passes five further names to ImageAttribute.ReduceProject, each with a Boolean. Every name
    ''' is read through ResourceOptions.ReduceProject from BuilderToken.ReduceProject(fp, args,
    ''' Nothing), and the pairs are handled strictly in sequence, each SelectGroupLayer call
    ''' finishing its own transaction before the next name is read.
    ''' </summary>
    Public Sub ack()
        ' args is rebuilt before each lookup and only one slot, at an index from DriveQueue, is
        ' filled; any other slots stay Nothing, so every lookup receives a fresh array rather than
        ' one carried over from the previous call.
        Dim args As Object() = New Object(DriveQueue.ReduceProject(63584) - 1) {}
        args(DriveQueue.ReduceProject(63588)) = DriveQueue.ReduceProject(63592)
        Dim firstGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63596) - 1) {}
        args(DriveQueue.ReduceProject(63600)) = DriveQueue.ReduceProject(63604)
        SelectGroupLayer(firstGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63608) - 1) {}
        args(DriveQueue.ReduceProject(63612)) = DriveQueue.ReduceProject(63616)
        Dim secondGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63620) - 1) {}
        args(DriveQueue.ReduceProject(63624)) = DriveQueue.ReduceProject(63628)
        SelectGroupLayer(secondGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63632) - 1) {}
        args(DriveQueue.ReduceProject(63636)) = DriveQueue.ReduceProject(63640)
        Dim thirdGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63644) - 1) {}
        args(DriveQueue.ReduceProject(63648)) = DriveQueue.ReduceProject(63652)
        SelectGroupLayer(thirdGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63656) - 1) {}
        args(DriveQueue.ReduceProject(63660)) = DriveQueue.ReduceProject(63664)
        Dim fourthGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63668) - 1) {}
        args(DriveQueue.ReduceProject(63672)) = DriveQueue.ReduceProject(63676)
        SelectGroupLayer(fourthGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63680) - 1) {}
        args(DriveQueue.ReduceProject(63684)) = DriveQueue.ReduceProject(63688)
        Dim fifthGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63692) - 1) {}
        args(DriveQueue.ReduceProject(63696)) = DriveQueue.ReduceProject(63700)
        SelectGroupLayer(fifthGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63704) - 1) {}
        args(DriveQueue.ReduceProject(63708)) = DriveQueue.ReduceProject(63712)
        Dim sixthGroup As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(63716) - 1) {}
        args(DriveQueue.ReduceProject(63720)) = DriveQueue.ReduceProject(63724)
        SelectGroupLayer(sixthGroup, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(63728) - 1) {}
        args(DriveQueue.ReduceProject(63732)) = DriveQueue.ReduceProject(63736)
        ' The last five calls differ only in the name and in the DriveQueue value behind the
        ' Boolean, which is True for any nonzero value.
        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), DriveQueue.ReduceProject(63740) <> 0)
        args = New Object(DriveQueue.ReduceProject(63744) - 1) {}
        args(DriveQueue.ReduceProject(63748)) = DriveQueue.ReduceProject(63752)
        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), DriveQueue.ReduceProject(63756) <> 0)
        args = New Object(DriveQueue.ReduceProject(63760) - 1) {}
        args(DriveQueue.ReduceProject(63764)) = DriveQueue.ReduceProject(63768)
        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), DriveQueue.ReduceProject(63772) <> 0)
        args = New Object(DriveQueue.ReduceProject(63776) - 1) {}
        args(DriveQueue.ReduceProject(63780)) = DriveQueue.ReduceProject(63784)
        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), DriveQueue.ReduceProject(63788) <> 0)
        args = New Object(DriveQueue.ReduceProject(63792) - 1) {}
        args(DriveQueue.ReduceProject(63796)) = DriveQueue.ReduceProject(63800)
        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), DriveQueue.ReduceProject(63804) <> 0)
    End Sub

    ''' <summary>
    ''' Passes members of a named group, together with layerName, to TextFileSite.ReduceProject
    ''' inside one transaction on the active document's database. When PcitureSet.ReduceProject
    ''' finds no groupName entry in the group dictionary, no member is touched, though
    ''' RegistryAttribute.ReduceProject still runs on the transaction. Members are opened one by one
    ''' with an open mode from DriveQueue, and only those passing both DeviceLoader tests are handed
    ''' on.
    ''' </summary>
    Private Sub SelectGroupLayer(ByVal groupName As String, ByVal layerName As String)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim groupDict As DBDictionary
        Dim ids As ObjectId()
        Dim grp As Group
        Dim ent As Entity
        ' The Transaction from DiskSet.ReduceProject is disposed when the Using block ends,
        ' including an exit by exception, so each call works in a transaction of its own.
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            groupDict = DirectCast(LineInfo.ReduceProject(tr, GroupInvoker.ReduceProject(db), CType(DriveQueue.ReduceProject(63808), OpenMode)), DBDictionary)
            ' The dictionary is tested for groupName before VectorResolver reads the entry, so a
            ' group that is not there skips the member loop instead of reaching the lookup.
            If PcitureSet.ReduceProject(groupDict, groupName) Then
                grp = DirectCast(LineInfo.ReduceProject(tr, CType(VectorResolver.ReduceProject(groupDict, groupName), ObjectId), CType(DriveQueue.ReduceProject(63812), OpenMode)), Group)
                ids = NetworkTable.ReduceProject(grp)
                For Each id As ObjectId In ids
                    ent = DirectCast(LineInfo.ReduceProject(tr, id, CType(DriveQueue.ReduceProject(63820), OpenMode)), Entity)
                    ' If(..., 1, 0) turns each comparison into 1 or 0 before it is compared with a
                    ' DriveQueue value; the first test compares layerName with the empty string,
                    ' the second compares the member's name from PathTable with layerName, and And
                    ' evaluates both even when the first fails.
                    If (If(DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(63824) <> 0) = DriveQueue.ReduceProject(63828), 1, 0) = DriveQueue.ReduceProject(63832)) And (If(DeviceLoader.ReduceProject(PathTable.ReduceProject(ent), layerName, DriveQueue.ReduceProject(63836) <> 0) = DriveQueue.ReduceProject(63840), 1, 0) = DriveQueue.ReduceProject(63844)) Then
                        ' DeploymentCollection.ReduceProject(layerName) runs for every qualifying
                        ' member, just before TextFileSite receives the same name.
                        DeploymentCollection.ReduceProject(layerName)
                        TextFileSite.ReduceProject(ent, layerName)
                    End If
                Next
            End If
            ' RegistryAttribute.ReduceProject is the last call in the block; an exception in the
            ' member loop skips it and leaves only the disposal of the transaction.
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Makes one call to DockingPaneSerializer.ReduceProject; the numbering routines call acm once
    ''' per vertex and once after each table, and the renaming loop of the main run once per point.
    ''' </summary>
    Public Sub acm()
        DockingPaneSerializer.ReduceProject()
    End Sub

    ''' <summary>
    ''' The DriveQueue value stored first is replaced at once by fe.aao(), so logPosition ends
    ''' holding what fe.aao() returns; the table-ordering function reads it later.
    ''' </summary>
    Public Sub DisposeAspect()
        logPosition = DriveQueue.ReduceProject(63852)
        logPosition = fe.aao()
    End Sub

    ''' <summary>
    ''' Returns one of two DriveQueue-derived Booleans depending on how DeviceLoader compares a
    ''' piece of text with string 7744. The text is DriveQueue.aaa(63856) turned into a string by
    ''' FunctionProvider and cut by NetworkManager with two DriveQueue values. It is worked out
    ''' afresh on every call, and both UnregisterProject and DisposeAspect(String) use it to set the
    ''' order in which they pass strings 7744 and 12900 on.
    ''' </summary>
    Private Function CheckDecimalSeparator() As Boolean
        Dim result As Boolean
        Dim text As String = FunctionProvider.ReduceProject(DriveQueue.aaa(63856))
        text = NetworkManager.ReduceProject(text, DriveQueue.ReduceProject(63864), DriveQueue.ReduceProject(63868))
        If DeviceLoader.ReduceProject(text, OutlineProvider.ReduceProject(7744), DriveQueue.ReduceProject(63872) <> 0) = DriveQueue.ReduceProject(63876) Then
            result = DriveQueue.ReduceProject(63880) <> 0
        Else
            result = DriveQueue.ReduceProject(63884) <> 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Hands value to TreeNodeFactory.ReduceProject with strings 12900 and 7744 and three
    ''' DriveQueue values, the last cast to CompareMethod. The branches differ in the order of the
    ''' two strings: when CheckDecimalSeparator is True, 12900 comes second and 7744 third; when it
    ''' is False they swap, and the three trailing values come from other DriveQueue entries.
    ''' </summary>
    Public Function UnregisterProject(ByVal value As String) As String
        Dim result As String
        If CheckDecimalSeparator() Then
            result = TreeNodeFactory.ReduceProject(value, OutlineProvider.ReduceProject(12900), OutlineProvider.ReduceProject(7744), DriveQueue.ReduceProject(63888), DriveQueue.ReduceProject(63892), CType(DriveQueue.ReduceProject(63896), CompareMethod))
        Else
            result = TreeNodeFactory.ReduceProject(value, OutlineProvider.ReduceProject(7744), OutlineProvider.ReduceProject(12900), DriveQueue.ReduceProject(63900), DriveQueue.ReduceProject(63904), CType(DriveQueue.ReduceProject(63908), CompareMethod))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Follows the same swap as UnregisterProject: ConfigEventArgs gets value with 12900 then 7744
    ''' when CheckDecimalSeparator is True, otherwise 7744 then 12900, and the result passes through
    ''' FormManager and then FunctionProvider. The String argument is what tells this overload apart
    ''' from the parameterless Sub of the same name.
    ''' </summary>
    Public Function DisposeAspect(ByVal value As String) As String
        If CheckDecimalSeparator() Then
            Return FunctionProvider.ReduceProject(FormManager.ReduceProject(ConfigEventArgs.ReduceProject(value, OutlineProvider.ReduceProject(12900), OutlineProvider.ReduceProject(7744))))
        End If
        Return FunctionProvider.ReduceProject(FormManager.ReduceProject(ConfigEventArgs.ReduceProject(value, OutlineProvider.ReduceProject(7744), OutlineProvider.ReduceProject(12900))))
    End Function

    ''' <summary>
    ''' Returns one MethodProvider per Line among the members of group groupName, each holding the
    ''' member id and three coordinates of each of two points of the line; members of any other type
    ''' are skipped, so the list can be shorter than the group or empty. All members are read in a
    ''' single transaction, and items join the list from XmlFileInvoker.ReduceProject through
    ''' BuilderManager.
    ''' </summary>
    Friend Function ReduceProject(ByVal groupName As String) As List(Of MethodProvider)
        ' ImageAttribute.ReduceProject(groupName) runs before ImageAttribute.acv reads the
        ' members, the same pairing used in FreeReference and in the per-table segment routine.
        ImageAttribute.ReduceProject(groupName)
        Dim result As List(Of MethodProvider)
        Dim item As MethodProvider
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim lineEnt As Autodesk.AutoCAD.DatabaseServices.Line
        Dim ids As List(Of ObjectId) = ActivatorList.ReduceProject(ImageAttribute.acv(groupName))
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        result = XmlFileInvoker.ReduceProject()
        item = New MethodProvider
        Dim pt As Point3d
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For Each id As ObjectId In ids
                ent = DirectCast(LineInfo.ReduceProject(tr, id, CType(DriveQueue.ReduceProject(63912), OpenMode)), Entity)
                If TypeOf ent Is Autodesk.AutoCAD.DatabaseServices.Line Then
                    lineEnt = DirectCast(ent, Autodesk.AutoCAD.DatabaseServices.Line)
                    ' A new MethodProvider is created for every Line before its members are set,
                    ' so each entry added through BuilderManager is separate from those added
                    ' before it.
                    item = New MethodProvider
                    item.extraValue = id
                    ' Icon.ReduceProject and StoreAttribute.ReduceProject each give a Point3d of
                    ' the line, and DriveResolver.ReduceProject takes one coordinate of it by a
                    ' DriveQueue index; three reads of the first point fill item.lockInitialized
                    ' and three of the second fill item.logSet, in their lockInitialized,
                    ' windowCollection and urlInstance members.
                    pt = Icon.ReduceProject(lineEnt)
                    item.lockInitialized.lockInitialized = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63916))
                    pt = Icon.ReduceProject(lineEnt)
                    item.lockInitialized.windowCollection = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63920))
                    pt = Icon.ReduceProject(lineEnt)
                    item.lockInitialized.urlInstance = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63924))
                    pt = StoreAttribute.ReduceProject(lineEnt)
                    item.logSet.lockInitialized = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63928))
                    pt = StoreAttribute.ReduceProject(lineEnt)
                    item.logSet.windowCollection = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63932))
                    pt = StoreAttribute.ReduceProject(lineEnt)
                    item.logSet.urlInstance = DriveResolver.ReduceProject(pt, DriveQueue.ReduceProject(63936))
                    BuilderManager.ReduceProject(result, item)
                End If
            Next
            RegistryAttribute.ReduceProject(tr)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Runs one complete pass over ids under the options in token. The stages run in a fixed order:
    ''' prefix, layer and colour choice; one table per id; ordering; numbering; segment building;
    ''' optional cleanup; report. Later stages read what earlier ones stored in points and tables.
    ''' It returns early when DiskCollection.EnableBookmark fails, when numbering throws, or when a
    ''' LineLoader.fz check matches; when layerName fails its test the method ends with only the
    ''' setup done.
    ''' </summary>
    Public Sub ReduceProject(ByVal ids As List(Of ObjectId), ByVal token As SolutionToken)
        Dim foundId As ObjectId
        Dim pointCount As Long, totalFound As Long
        Dim nullId As ObjectId
        Dim lineItems As List(Of MethodProvider)
        Dim tables As List(Of StubTable)
        Dim points As List(Of AssemblyScope)
        Dim lastValue As Double
        Dim groupName As String, layerName As String
        Dim stage As Long
        Dim current As AssemblyScope
        Dim values As List(Of Object)
        Dim codes As List(Of Integer) = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim i As Integer
        Dim ent As Entity
        Dim report As RegistryType
        Dim j As Integer
        Dim colorValue As Object
        Dim settingValue As Integer, counter As Integer
        Dim k As Long
        Dim message As String
        Dim total As Long
        Dim rootTable As StubTable
        Dim bounds As Double() = New Double(DriveQueue.ReduceProject(63940) - 1) {}
        Dim blockName As String
        Dim selectionCount As Long
        Dim textStyle As String
        Dim prefix As String = ""
        Dim data As List(Of Object)
        Dim dataCodes As List(Of Integer)
        Dim vertices As List(Of AssemblyScope)
        Dim pointCollection As Point3dCollection
        Dim newIds As List(Of ObjectId)
        Dim point As AssemblyScope
        Dim index As Integer
        Dim props As Dictionary(Of String, Object)
        Dim other As AssemblyScope
        Dim layer1 As String, layer2 As String
        Dim coords As Double()
        Dim foundText As String
        Dim found As List(Of AssemblyScope)
        Dim mode As Integer
        Dim levelValue As Long
        Dim number As Double
        Dim label As String
        Dim args As Object() = New Object(DriveQueue.ReduceProject(63944) - 1) {}
        args(DriveQueue.ReduceProject(63948)) = DriveQueue.ReduceProject(63952)
        ' Three separate checks set prefix and a later match overwrites an earlier one, so when
        ' the first and third both match, prefix ends as string 13156; with no match it stays the
        ' empty string it was declared with.
        If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing), OutlineProvider.ReduceProject(13031), DriveQueue.ReduceProject(63956) <> 0) Then
            prefix = OutlineProvider.ReduceProject(13006)
        End If
        args = New Object(DriveQueue.ReduceProject(63960) - 1) {}
        args(DriveQueue.ReduceProject(63964)) = DriveQueue.ReduceProject(63968)
        If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing), OutlineProvider.ReduceProject(13111), DriveQueue.ReduceProject(63972) <> 0) Then
            prefix = OutlineProvider.ReduceProject(13086)
        End If
        args = New Object(DriveQueue.ReduceProject(63976) - 1) {}
        args(DriveQueue.ReduceProject(63980)) = DriveQueue.ReduceProject(63984)
        If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing), OutlineProvider.ReduceProject(13181), DriveQueue.ReduceProject(63988) <> 0) Then
            prefix = OutlineProvider.ReduceProject(13156)
        End If
        ' A failed DiskCollection.EnableBookmark check on TextFileSet.lockInitialized ends the run
        ' before UncheckView or any transaction.
        If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
            Return
        End If
        groupName = ""
        layerName = ""
        selectionCount = DriveQueue.ReduceProject(63992)
        total = DriveQueue.ReduceProject(63996)
        ' UncheckView runs before the tables are built, so the group membership and attribute
        ' changes it makes are already in the drawing when later stages read the groups.
        UncheckView()
        rootTable = New StubTable()
        tables = PaneSite.ReduceProject()
        ' fs starts each run from a DriveQueue value; only the first TypeParcel branch and the
        ' branch tested against DriveQueue.ReduceProject(64076) set it again, so any other
        ' TypeParcel value keeps this start value.
        fs = DriveQueue.ReduceProject(64000) <> 0
        ' Or does not short-circuit, so token.TypeParcel is read for all four
        ' comparisons every time. The same holds for every Or and And test on token below.
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64004) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64008) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64012) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64016) Then
            fs = DriveQueue.ReduceProject(64020) <> 0
            ' And does not short-circuit, so token.chkAllWithoutN is read twice here.
            If RegistryDictionary.ReduceProject(token.chkAllWithoutN) And EditorConverter.ReduceProject(token.chkAllWithoutN) Then
                fs = DriveQueue.ReduceProject(64024) <> 0
            End If
            ' In this first branch layerName is read once and then replaced by a second lookup
            ' when TypeParcel also matches one of two narrower DriveQueue values; each branch
            ' below reads it once, and when TypeParcel matches no branch layerName stays the empty
            ' string set above.
            args = New Object(DriveQueue.ReduceProject(64028) - 1) {}
            args(DriveQueue.ReduceProject(64032)) = DriveQueue.ReduceProject(64036)
            layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64040) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64044) Then
                args = New Object(DriveQueue.ReduceProject(64048) - 1) {}
                args(DriveQueue.ReduceProject(64052)) = DriveQueue.ReduceProject(64056)
                layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            End If
        ElseIf LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64060) Then
            args = New Object(DriveQueue.ReduceProject(64064) - 1) {}
            args(DriveQueue.ReduceProject(64068)) = DriveQueue.ReduceProject(64072)
            layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ElseIf LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64076) Then
            fs = DriveQueue.ReduceProject(64080) <> 0
            args = New Object(DriveQueue.ReduceProject(64084) - 1) {}
            args(DriveQueue.ReduceProject(64088)) = DriveQueue.ReduceProject(64092)
            layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ElseIf LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64096) Then
            args = New Object(DriveQueue.ReduceProject(64100) - 1) {}
            args(DriveQueue.ReduceProject(64104)) = DriveQueue.ReduceProject(64108)
            layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ElseIf LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64112) Then
            args = New Object(DriveQueue.ReduceProject(64116) - 1) {}
            args(DriveQueue.ReduceProject(64120)) = DriveQueue.ReduceProject(64124)
            layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        End If
        args = New Object(DriveQueue.ReduceProject(64128) - 1) {}
        args(DriveQueue.ReduceProject(64132)) = DriveQueue.ReduceProject(64136)
        ' The layer name picks colorValue from three lookups tried in order, with a fourth
        ' DriveQueue value when none matches; token.zg is set only by the first two outcomes, so
        ' otherwise it keeps the value it had on entry.
        If DockingPaneLayout.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64140) <> 0) Then
            colorValue = DriveQueue.ReduceProject(64144)
            token.zg = DriveQueue.ReduceProject(64148) <> 0
        Else
            args = New Object(DriveQueue.ReduceProject(64152) - 1) {}
            args(DriveQueue.ReduceProject(64156)) = DriveQueue.ReduceProject(64160)
            If DockingPaneLayout.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64164) <> 0) Then
                token.zg = DriveQueue.ReduceProject(64168) <> 0
                colorValue = DriveQueue.ReduceProject(64172)
            Else
                args = New Object(DriveQueue.ReduceProject(64176) - 1) {}
                args(DriveQueue.ReduceProject(64180)) = DriveQueue.ReduceProject(64184)
                If DockingPaneLayout.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64188) <> 0) Then
                    colorValue = DriveQueue.ReduceProject(64192)
                Else
                    colorValue = DriveQueue.ReduceProject(64196)
                End If
            End If
        End If
        ' All building below runs only when the DeviceLoader comparison of layerName with the
        ' empty string differs from the DriveQueue value; there is no Else, so otherwise the
        ' method ends after the setup above.
        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(64200) <> 0) <> DriveQueue.ReduceProject(64204) Then
            ImageAttribute.ReduceProject(layerName)
            ImageAttribute.ReduceProject(layerName, DriveQueue.ReduceProject(64208) <> 0)
            ' selectionCount is taken from ids here, by the same StreamAttribute.ReduceProject
            ' that bounds the per-id loop, and it is the count shown in the report.
            selectionCount = StreamAttribute.ReduceProject(ids)
            ImageAttribute.ReduceProject(layerName, ids)
            ImageAttribute.ReduceProject(layerName, ids, nullId)
            args = New Object(DriveQueue.ReduceProject(64212) - 1) {}
            args(DriveQueue.ReduceProject(64216)) = DriveQueue.ReduceProject(64220)
            ' settingValue is read once and passed with ids, points, lineItems and message to
            ' OptionsSerializer before the per-id loop.
            settingValue = DiskInfo.ReduceProject(XmlFileCollection.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)))
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            points = SelectionDictionary.ReduceProject()
            current = New AssemblyScope
            args = New Object(DriveQueue.ReduceProject(64224) - 1) {}
            args(DriveQueue.ReduceProject(64228)) = DriveQueue.ReduceProject(64232)
            groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            lineItems = XmlFileSet.ReduceProject(ReduceProject(groupName))
            args = New Object(DriveQueue.ReduceProject(64236) - 1) {}
            args(DriveQueue.ReduceProject(64240)) = DriveQueue.ReduceProject(64244)
            groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            ImageAttribute.ReduceProject(groupName)
            ' points is replaced by the list PcitureCollection.ReduceProject returns for the group
            ' from this lookup; the per-id loop and the stages after it look vertices up by
            ' position in this list until it is read again after the loop.
            points = PcitureCollection.ReduceProject(CObj(groupName), DriveQueue.ReduceProject(64248) <> 0)
            message = OutlineProvider.ReduceProject(13631)
            LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64252), CLng(StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(64256)))
            OptionsSerializer.ReduceProject(ids, settingValue, points, lineItems, message)
            ' Each id gets its own transaction: the entity is given colorValue through
            ' StreamDesigner, a new StubTable is appended and then read back by position i to
            ' receive ids(i) as its BoundaryId, so tables and ids must stay in step by index. The
            ' table also receives the vertices from GetVertices, and total adds their count less a
            ' DriveQueue value; total is later passed to the LineLoader calls of numbering and
            ' segment building.
            For i = DriveQueue.ReduceProject(64260) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(64264) Step DriveQueue.ReduceProject(64284)
                Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                    pointCollection = TextFileEventArgs.ReduceProject()
                    ent = DirectCast(LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, i), CType(DriveQueue.ReduceProject(64268), OpenMode)), Entity)
                    StreamDesigner.ReduceProject(ent, ProjectManager.ReduceProject(colorValue))
                    StubToken.ReduceProject(tables, New StubTable())
                    ConfigScope.ReduceProject(tables, i).BoundaryId = BitmapLoader.ReduceProject(ids, i)
                    vertices = SelectionDictionary.ReduceProject()
                    ImageAttribute.ReduceProject(layerName)
                    vertices = TemplateScope.GetVertices(BitmapLoader.ReduceProject(ids, i), layerName, DriveQueue.ReduceProject(64272) <> 0, DriveQueue.ReduceProject(64276))
                    ConfigScope.ReduceProject(tables, i).ReduceProject(vertices)
                    total = total + (MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(64280))
                    DomainSerializer.OrderBookmark(BitmapLoader.ReduceProject(ids, i), codes, values)
                    DomainSerializer.OrderBookmark(BitmapLoader.ReduceProject(ids, i), codes, values)
                    RegistryAttribute.ReduceProject(tr)
                End Using
            Next
            args = New Object(DriveQueue.ReduceProject(64288) - 1) {}
            args(DriveQueue.ReduceProject(64292)) = DriveQueue.ReduceProject(64296)
            groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            ' points and lineItems are read again after the per-id loop, so both reflect their
            ' groups as they stand once every boundary has been handled.
            points = PcitureCollection.ReduceProject(CObj(groupName), DriveQueue.ReduceProject(64300) <> 0)
            args = New Object(DriveQueue.ReduceProject(64304) - 1) {}
            args(DriveQueue.ReduceProject(64308)) = DriveQueue.ReduceProject(64312)
            groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            lineItems = ReduceProject(groupName)
            ' When token.zh or token.zg is True, points is handed ByRef to the two-argument
            ' ReduceProject, each with its own DriveQueue flag; token.zg may have been set by the
            ' colour choice above.
            If token.zh Then
                ReduceProject(points, DriveQueue.ReduceProject(64316) <> 0)
            End If
            If token.zg Then
                ReduceProject(points, DriveQueue.ReduceProject(64320) <> 0)
            End If
            args = New Object(DriveQueue.ReduceProject(64324) - 1) {}
            args(DriveQueue.ReduceProject(64328)) = DriveQueue.ReduceProject(64332)
            ' firstCheck and a second BookmarkToken result on layerName are combined through
            ' VectorLayout and tested with ConfigLoader; when the test passes, tables is replaced
            ' by fe.ReduceProject(tables, levelValue) before ordering.
            Dim firstCheck As Object = BookmarkToken.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64336) <> 0)
            args = New Object(DriveQueue.ReduceProject(64340) - 1) {}
            args(DriveQueue.ReduceProject(64344)) = DriveQueue.ReduceProject(64348)
            If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(firstCheck, BookmarkToken.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64352) <> 0))) Then
                levelValue = DriveQueue.ReduceProject(64356)
                tables = fe.ReduceProject(tables, levelValue)
            End If
            ' The ordering function returns the sorted list, which replaces tables; every later
            ' stage walks tables in that order.
            tables = ReduceProject(tables, token)
            args = New Object(DriveQueue.ReduceProject(64360) - 1) {}
            args(DriveQueue.ReduceProject(64364)) = DriveQueue.ReduceProject(64368)
            textStyle = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
            DeploymentCollection.ReduceProject(textStyle)
            args = New Object(DriveQueue.ReduceProject(64372) - 1) {}
            args(DriveQueue.ReduceProject(64376)) = DriveQueue.ReduceProject(64380)
            ' blockName is read through ConfigTable.OrderBookmark rather than ResourceOptions and
            ' passed to two DeploymentCollection calls in turn before numbering starts.
            blockName = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing))
            DeploymentCollection.ReduceProject(blockName)
            DeploymentCollection.acy(blockName)
            ' counter starts from a DriveQueue value and is raised ByRef by the numbering routines
            ' for each vertex they add to points; its final value is the last item of the report
            ' text.
            counter = DriveQueue.ReduceProject(64384)
            message = OutlineProvider.ReduceProject(13678)
            ' This LineLoader.fz check is taken before each long stage; when it matches,
            ' LineLoader.ReduceProject() is called with no arguments and the run returns, leaving
            ' later stages undone.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64388) <> 0), DriveQueue.ReduceProject(64392) <> 0) Then
                LineLoader.ReduceProject()
                Return
            End If
            LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64396), total)
            stage = DriveQueue.ReduceProject(64400)
            ' Any exception raised while numbering is caught here. Its message is shown and the
            ' run stops before the line building, cleanup and report below.
            Try
                ' token.chkRename chooses between two paths. One renumbers through the
                ' ten-argument overload and then walks points again; the other is
                ' OrderBookmark, which creates a mark for each new vertex.
                If RegistryDictionary.ReduceProject(token.chkRename) Then
                    ' firstNumber and lastNumber start from DriveQueue values and go ByRef to the
                    ' ten-argument overload as number and textNumber; whether each still equals
                    ' its DriveQueue start there decides whether that overload searches for a
                    ' starting value.
                    Dim firstNumber As Integer = DriveQueue.ReduceProject(64404)
                    Dim lastNumber As Integer = DriveQueue.ReduceProject(64408)
                    ReduceProject(tables, prefix, counter, message, total, stage, points, token, firstNumber, lastNumber)
                    ' newIds gathers the ids PcitureCollection.ReduceProject returns in this loop
                    ' and is added to a looked-up group once the loop ends.
                    newIds = FileSite.ReduceProject()
                    For j = DriveQueue.ReduceProject(64412) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(64416) Step DriveQueue.ReduceProject(64448)
                        acm()
                        point = ImageService.ReduceProject(points, j)
                        LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64420), CLng(MenuItemResolver.ReduceProject(points)), CLng(j))
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64424) <> 0), DriveQueue.ReduceProject(64428) <> 0) Then
                            LineLoader.ReduceProject()
                            Return
                        End If
                        ' A point is handled only when point.ay is True and the DeviceLoader test
                        ' on point.au against point.av passes; And evaluates both sides, so the
                        ' DeviceLoader call runs for every point.
                        If point.ay And (If(DeviceLoader.ReduceProject(point.au, point.av, DriveQueue.ReduceProject(64432) <> 0) = DriveQueue.ReduceProject(64436), 1, 0) = DriveQueue.ReduceProject(64440)) Then
                            ' ServerTable.ReduceProject tests point.ar, cast to ObjectId, against
                            ' WindowEditor.ReduceProject(); on success PcitureCollection builds
                            ' from point.au, the coordinates as text and entries of the point's ax
                            ' dictionary, and its id replaces point.ar and joins newIds; otherwise
                            ' the point goes to RegistryFactory.ReduceProject.
                            If ServerTable.ReduceProject(CType(point.ar, ObjectId), WindowEditor.ReduceProject()) Then
                                ' point.ax must hold a Dictionary(Of String, Object) here, since
                                ' DirectCast throws InvalidCastException for any other non-Nothing
                                ' type.
                                props = DirectCast(point.ax, Dictionary(Of String, Object))
                                point.ar = PcitureCollection.ReduceProject(point, ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13725))), ProjectManager.ReduceProject(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13744))), point.au, BitmapProvider.ReduceProject(point.lockInitialized), BitmapProvider.ReduceProject(point.windowCollection), "", "", ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13763))), "", "", ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13786))), ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13795))), ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(props, OutlineProvider.ReduceProject(13744))), "", "", "")
                                ToolbarSerializer.ReduceProject(newIds, CType(point.ar, ObjectId))
                            Else
                                RegistryFactory.ReduceProject(point)
                            End If
                            ' RegistryFactory.OrderBookmark gives a position in points, compared
                            ' with a DriveQueue marker; for a real position that other point takes
                            ' point.au, passes through RegistryFactory.ReduceProject and is
                            ' written back at its own index before this point is written back at
                            ' j.
                            index = CInt(RegistryFactory.OrderBookmark(points, point))
                            If index <> DriveQueue.ReduceProject(64444) Then
                                other = ImageService.ReduceProject(points, index)
                                other.au = point.au
                                RegistryFactory.ReduceProject(other)
                                ResourceStream.ReduceProject(points, index, other)
                            End If
                        End If
                        ' The point is written back at j on every pass, changed or not, so the
                        ' list holds the state this loop leaves.
                        ResourceStream.ReduceProject(points, j, point)
                    Next
                    args = New Object(DriveQueue.ReduceProject(64452) - 1) {}
                    args(DriveQueue.ReduceProject(64456)) = DriveQueue.ReduceProject(64460)
                    ' newIds goes to ImageAttribute.ReduceProject under a looked-up name with a
                    ' default ObjectId as the third argument.
                    ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), newIds, nullId)
                Else
                    OrderBookmark(tables, prefix, counter, message, total, stage, points, token)
                End If
            Catch ex As Exception
                LineLoader.ReduceProject()
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Return
            End Try
            stage = DriveQueue.ReduceProject(64464)
            message = OutlineProvider.ReduceProject(13810)
            stage = DriveQueue.ReduceProject(64468)
            args = New Object(DriveQueue.ReduceProject(64472) - 1) {}
            args(DriveQueue.ReduceProject(64476)) = DriveQueue.ReduceProject(64480)
            Dim secondCheck As Object = EditorSet.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64484) <> 0)
            args = New Object(DriveQueue.ReduceProject(64488) - 1) {}
            args(DriveQueue.ReduceProject(64492)) = DriveQueue.ReduceProject(64496)
            ' secondCheck and a second EditorSet result on layerName, joined by MenuLoader and
            ' tested with ConfigLoader, choose between building per table through the recursive
            ' table routine and building straight from ids in the Else branch.
            If ConfigLoader.ReduceProject(MenuLoader.ReduceProject(secondCheck, EditorSet.ReduceProject(layerName, BuilderToken.ReduceProject(fp, args, Nothing), DriveQueue.ReduceProject(64500) <> 0))) Then
                ' ActionCollection.ReduceProject(tables, stage, "", token) runs unless ViewTable
                ' reports token.rbtNoDelXdata; the Else branch applies the same guard only for
                ' four TypeParcel values.
                If Not ViewTable.ReduceProject(token.rbtNoDelXdata) Then
                    ActionCollection.ReduceProject(tables, stage, "", token)
                End If
                ' When ViewTable reports token.rbtExistXdata, the points ActionCollection gathers
                ' from ids are tested one by one against points through QueueScope, and totalFound
                ' adds up the results of the tests that pass.
                If ViewTable.ReduceProject(token.rbtExistXdata) Then
                    foundText = ""
                    coords = New Double(DriveQueue.ReduceProject(64504) - 1) {}
                    found = SelectionDictionary.ReduceProject()
                    args = New Object(DriveQueue.ReduceProject(64508) - 1) {}
                    args(DriveQueue.ReduceProject(64512)) = DriveQueue.ReduceProject(64516)
                    layer1 = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
                    ImageAttribute.ReduceProject(layer1)
                    ' pointCount is a Long local that starts at 0 and bounds the loop below, so
                    ' that loop depends on the value the ActionCollection calls leave in it.
                    ActionCollection.ReduceProject(ids, found, pointCount)
                    PcitureCollection.ReduceProject(DriveQueue.ReduceProject(64520) <> 0)
                    layer2 = OutlineProvider.ReduceProject(13857)
                    ActionCollection.ReduceProject(ids, found, pointCount)
                    For j = DriveQueue.ReduceProject(64524) To CInt(pointCount - DriveQueue.ReduceProject(64528)) Step DriveQueue.ReduceProject(64556)
                        ' coords is refilled for every found point with its two coordinates and a
                        ' DriveQueue.aaa value, and mode is set again before each QueueScope test.
                        coords(DriveQueue.ReduceProject(64532)) = ImageService.ReduceProject(found, j).lockInitialized
                        coords(DriveQueue.ReduceProject(64536)) = ImageService.ReduceProject(found, j).windowCollection
                        coords(DriveQueue.ReduceProject(64540)) = DriveQueue.aaa(64544)
                        mode = DriveQueue.ReduceProject(64552)
                        If QueueScope.ReduceProject(coords, points, foundId, foundText, mode) Then
                            ' The count comes from QueueScope's Integer member, which the build named like the test above; see QueueScope.Aliases.vb.
                            totalFound = totalFound + QueueScope.OrderBookmark(coords, points, foundId, foundText, mode)
                        End If
                    Next
                    ' Unless TypeParcel equals the excluded DriveQueue value, the recursive table
                    ' routine builds per table; the three calls of it in this branch differ only
                    ' in the DriveQueue values behind level and the DialogResult argument.
                    If LineEventArgs.ReduceProject(token.TypeParcel) <> DriveQueue.ReduceProject(64560) Then
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64564) <> 0), DriveQueue.ReduceProject(64568) <> 0) Then
                            LineLoader.ReduceProject()
                            Return
                        End If
                        LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64572), total)
                        levelValue = DriveQueue.ReduceProject(64580)
                        ReduceProject(tables, lineItems, points, message, stage, total, CType(DriveQueue.ReduceProject(64576), System.Windows.Forms.DialogResult), levelValue, layerName, token)
                    End If
                ElseIf LineEventArgs.ReduceProject(token.TypeParcel) <> DriveQueue.ReduceProject(64584) Then
                    ' token.CheckBox2, or a TypeParcel match, selects the first of the two
                    ' remaining DialogResult and level pairs; otherwise the second pair is used.
                    If RegistryDictionary.ReduceProject(token.CheckBox2) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64588) Then
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64592) <> 0), DriveQueue.ReduceProject(64596) <> 0) Then
                            LineLoader.ReduceProject()
                            Return
                        End If
                        LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64600), total)
                        levelValue = DriveQueue.ReduceProject(64608)
                        ReduceProject(tables, lineItems, points, message, stage, total, CType(DriveQueue.ReduceProject(64604), System.Windows.Forms.DialogResult), levelValue, layerName, token)
                    Else
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64612) <> 0), DriveQueue.ReduceProject(64616) <> 0) Then
                            LineLoader.ReduceProject()
                            Return
                        End If
                        LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64620), total)
                        levelValue = DriveQueue.ReduceProject(64628)
                        ReduceProject(tables, lineItems, points, message, stage, total, CType(DriveQueue.ReduceProject(64624), System.Windows.Forms.DialogResult), levelValue, layerName, token)
                    End If
                End If
            Else
                ' Here ActionCollection runs only for four TypeParcel values, and segments are
                ' built from ids by the nine-argument overload without the per-table walk.
                If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64632) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64636) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64640) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64644) Then
                    If Not ViewTable.ReduceProject(token.rbtNoDelXdata) Then
                        ActionCollection.ReduceProject(tables, stage, "", token)
                    End If
                End If
                If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(64648) <> 0), DriveQueue.ReduceProject(64652) <> 0) Then
                    LineLoader.ReduceProject()
                    Return
                End If
                LineLoader.ReduceProject(message, DriveQueue.ReduceProject(64656), total)
                ReduceProject(ids, DriveQueue.ReduceProject(64660), lineItems, points, message, total, stage, layerName, token)
            End If
            ' Cleanup needs token.chkDelOtherBlocks and the 1/0 test on token.zh; BuildItemList
            ' runs before RemoveUnusedEntities, and the list it returns is not kept.
            If RegistryDictionary.ReduceProject(token.chkDelOtherBlocks) And (If(token.zh, 1, 0) = DriveQueue.ReduceProject(64664)) Then
                BuildItemList(points, ids)
                RemoveUnusedEntities(points)
            End If
            ' For one TypeParcel value FreeReference rewrites stored entries of a group's members
            ' before the report reads stored data.
            If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64668) Then
                FreeReference()
            End If
            message = ""
            data = MemoryAttribute.ReduceProject()
            dataCodes = DeploymentTable.ReduceProject()
            ' lastValue starts from DriveQueue.aaa and is shared by every table and child in the
            ' report loop, so once a record's value is stored in it, the lastValue test changes
            ' for every record read after.
            lastValue = DriveQueue.aaa(64672)
            ActionCollection.ReduceProject(tables, token)
            ' With more ids than the DriveQueue threshold, one outcome of the TypeParcel test
            ' calls ImageAttribute.OrderBookmark and then ImageAttribute.ReduceProject on ids, and
            ' another sends tables through the per-table id function, whose returned list is not
            ' kept.
            If StreamAttribute.ReduceProject(ids) > DriveQueue.ReduceProject(64680) And (If(LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64684), 1, 0) = DriveQueue.ReduceProject(64688)) Then
                ImageAttribute.OrderBookmark(ids)
                ImageAttribute.ReduceProject(ids)
            ElseIf StreamAttribute.ReduceProject(ids) > DriveQueue.ReduceProject(64692) And LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64696) Then
                ReduceProject(tables)
            End If
            ' The report walks each table and then each child it indexes through table.Children,
            ' reading the boundary's stored data into data with dataCodes via DomainSerializer;
            ' grandchildren are not visited, and data and dataCodes are reused for every record.
            For i = DriveQueue.ReduceProject(64700) To AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(64704) Step DriveQueue.ReduceProject(64888)
                DomainSerializer.ReduceProject(CType(ConfigScope.ReduceProject(tables, i).BoundaryId, ObjectId), dataCodes, data)
                ' Two MethodResolver tests on data entries choose between a long text (an entry,
                ' string 10522, a second entry, string 13876, a ChrW character, strings 13881 and
                ' 13884) and a short one (an entry and 13884); when the first test fails nothing
                ' is appended for this record.
                If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64708)), "", DriveQueue.ReduceProject(64712) <> 0) Then
                    If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64716)), CObj(DriveQueue.ReduceProject(64720)), DriveQueue.ReduceProject(64724) <> 0) Then
                        message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(message, ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64728))), OutlineProvider.ReduceProject(10522)), ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64732)))), OutlineProvider.ReduceProject(13876)), CObj(ChrW(DriveQueue.ReduceProject(64736)))), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)))
                    Else
                        message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(message, ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64740))), OutlineProvider.ReduceProject(13884)))
                    End If
                End If
                ' When the combined BookmarkToken, lastValue and TypeParcel test passes, lastValue
                ' takes the record's value, and a text of label, number and strings 13876, 13889,
                ' 13881 and 13884, followed by TemplateScope.lockInitialized, is placed in front
                ' of the existing message.
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(VectorLayout.ReduceProject(BookmarkToken.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64744)), CObj(DriveQueue.ReduceProject(64748)), DriveQueue.ReduceProject(64752) <> 0), CObj(lastValue = DriveQueue.aaa(64756))), CObj(LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64764) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64768)))) Then
                    lastValue = WindowSerializer.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64772)))
                    label = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64776))), ActionAttribute.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64780))), OutlineProvider.ReduceProject(10522), CType(DriveQueue.ReduceProject(64784), CompareMethod)))
                    number = StubOptions.ReduceProject(BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64788)))))
                    message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(label, BitmapProvider.ReduceProject(number)), OutlineProvider.ReduceProject(13876)), OutlineProvider.ReduceProject(13889)), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)), TemplateScope.lockInitialized), message))
                End If
                ' The inner loop indexes table.Children by k, up to a bound from
                ' AssemblyCollection.ReduceProject on the table's list, and builds the same kinds
                ' of text for each child; a child's heading text is joined through AssemblySet
                ' with string 13892.
                For k = DriveQueue.ReduceProject(64792) To AssemblyCollection.ReduceProject(ConfigScope.ReduceProject(tables, i).ReduceProject()) - DriveQueue.ReduceProject(64796) Step DriveQueue.ReduceProject(64884)
                    DomainSerializer.ReduceProject(CType(ConfigScope.ReduceProject(ConfigScope.ReduceProject(tables, i).Children, CInt(k)).BoundaryId, ObjectId), dataCodes, data)
                    If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64800)), "", DriveQueue.ReduceProject(64804) <> 0) Then
                        If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64808)), CObj(DriveQueue.ReduceProject(64812)), DriveQueue.ReduceProject(64816) <> 0) Then
                            message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(message, ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64820))), OutlineProvider.ReduceProject(10522)), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64824)))), OutlineProvider.ReduceProject(13876)), CObj(ChrW(DriveQueue.ReduceProject(64828)))), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)))
                        Else
                            message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(message, ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64832))), OutlineProvider.ReduceProject(13884)))
                        End If
                    End If
                    If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(VectorLayout.ReduceProject(BookmarkToken.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64836)), CObj(DriveQueue.ReduceProject(64840)), DriveQueue.ReduceProject(64844) <> 0), CObj(lastValue = DriveQueue.aaa(64848))), CObj(LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64856) Or LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(64860)))) Then
                        lastValue = WindowSerializer.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64864)))
                        label = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64868))), ActionAttribute.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64872))), OutlineProvider.ReduceProject(10522), CType(DriveQueue.ReduceProject(64876), CompareMethod)))
                        number = StubOptions.ReduceProject(BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64880)))))
                        message = AssemblySet.ReduceProject(label, BitmapProvider.ReduceProject(number), OutlineProvider.ReduceProject(13892), message)
                    End If
                Next
                ' Each table's text closes with TemplateScope.lockInitialized after all its
                ' children.
                message = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(message, TemplateScope.lockInitialized))
            Next
            ' LineLoader.ReduceProject() is called with no arguments before the report is built;
            ' the report receives the per-table text through ControlToken and a title from string
            ' 13905, then the summary message through MenuStack, and
            ' ConnectionStack.ReduceProject(report) is called last.
            LineLoader.ReduceProject()
            report = New RegistryType()
            ControlToken.ReduceProject(report.UncheckView(), message)
            PartitionSite.ReduceProject(report, OutlineProvider.ReduceProject(13905))
            ' The summary message joins strings 13964, layerName and 13985, then the selection
            ' count as text, TemplateScope.lockInitialized, string 14030 and counter; the
            ' per-table text was already handed to the report, so message can be reused for it.
            message = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(13964), layerName, OutlineProvider.ReduceProject(13985))
            message = TreeNodeList.ReduceProject(message, DatabaseOptions.ReduceProject(selectionCount))
            message = ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(message, TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14030)), CObj(counter)))
            MenuStack.ReduceProject(report.ReduceProject(), message)
            ConnectionStack.ReduceProject(report)
        End If
    End Sub

    ''' <summary>
    ''' Passes the Editor of the active document, as BitmapService.ReduceProject gives it, to
    ''' FunctionSerializer.ReduceProject.
    ''' </summary>
    Public Sub CloneMemory()
        FunctionSerializer.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())))
    End Sub

    ''' <summary>
    ''' For each table whose AssemblyCollection count exceeds the DriveQueue threshold, gathers its
    ''' BoundaryId and those of its direct children into a new list and passes it to
    ''' ImageAttribute.OrderBookmark and then ImageAttribute.ReduceProject. result is replaced at
    ''' the start of every pass, so each table's ids are handled separately and the list returned is
    ''' only what the last table gathered, or a fresh list when that table was skipped.
    ''' </summary>
    Public Function ReduceProject(ByVal tables As List(Of StubTable)) As List(Of ObjectId)
        Dim result As List(Of ObjectId) = FileSite.ReduceProject()
        For Each table As StubTable In tables
            result = FileSite.ReduceProject()
            If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(64892) Then
                ToolbarSerializer.ReduceProject(result, CType(table.BoundaryId, ObjectId))
                For Each child As StubTable In table.Children
                    ToolbarSerializer.ReduceProject(result, CType(child.BoundaryId, ObjectId))
                Next
                ImageAttribute.OrderBookmark(result)
                ImageAttribute.ReduceProject(result)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' For each member of a looked-up group whose text entry passes the ActionAttribute test
    ''' against separator string 13377, rebuilds one data entry from a suffix taken from another
    ''' entry, a number fe.ReduceProject reads from the text less a DriveQueue value, string 8405
    ''' and the member count, then writes the data back with DomainSerializer.OrderBookmark. Members
    ''' that fail the test are not written.
    ''' </summary>
    Public Sub FreeReference()
        Dim ids As List(Of ObjectId)
        Dim groupName As String
        Dim data As List(Of Object)
        Dim codes As List(Of Integer) = DeploymentTable.ReduceProject()
        data = MemoryAttribute.ReduceProject()
        ids = FileSite.ReduceProject()
        Dim separator As String
        Dim number As Long
        Dim position As Long
        Dim suffix As String, character As String
        Dim args As Object() = New Object(DriveQueue.ReduceProject(64896) - 1) {}
        args(DriveQueue.ReduceProject(64900)) = DriveQueue.ReduceProject(64904)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ImageAttribute.ReduceProject(groupName)
        ids = ImageAttribute.acv(groupName)
        separator = OutlineProvider.ReduceProject(13377)
        For Each id As ObjectId In ids
            DomainSerializer.ReduceProject(id, codes, data)
            If ActionAttribute.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64908))), separator, CType(DriveQueue.ReduceProject(64912), CompareMethod)) <> DriveQueue.ReduceProject(64916) Then
                suffix = ""
                ' The scan starts at a position StoreConverter derives from one entry and moves by
                ' a DriveQueue step; at the first position whose character from PcitureStream
                ' passes the DeviceLoader test with string 8399, suffix becomes the text
                ' XmlFileSite takes from that position and the scan stops. With no such position
                ' suffix stays empty.
                For position = StoreConverter.ReduceProject(XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64920)))) To DriveQueue.ReduceProject(64948) Step DriveQueue.ReduceProject(64944)
                    character = PcitureStream.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64924))), CInt(position), DriveQueue.ReduceProject(64928))
                    If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8399), DriveQueue.ReduceProject(64932) <> 0) = DriveQueue.ReduceProject(64936) Then
                        suffix = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64940))), CInt(position))
                        Exit For
                    End If
                Next
                ' A suffix for which PackageAttribute returns the DriveQueue value is cleared
                ' before use.
                If PackageAttribute.ReduceProject(suffix) = DriveQueue.ReduceProject(64952) Then
                    suffix = ""
                End If
                number = fe.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(data, DriveQueue.ReduceProject(64956))), separator) - DriveQueue.ReduceProject(64960)
                ' The rebuilt entry is written into data at a DriveQueue index through
                ' DirectoryConverter, and the count part comes from FormTable on
                ' StreamAttribute.ReduceProject(ids), so every member gets the same count.
                DirectoryConverter.ReduceProject(data, DriveQueue.ReduceProject(64964), AssemblySet.ReduceProject(suffix, DatabaseOptions.ReduceProject(number), OutlineProvider.ReduceProject(8405), FormTable.ReduceProject(StreamAttribute.ReduceProject(ids))))
                DomainSerializer.OrderBookmark(id, codes, data)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes one looked-up name, read through ConfigTable.OrderBookmark, to
    ''' ImageAttribute.ReduceProject, then runs UpdateGroupAttributes for a second name with layer
    ''' string 13857, the same string the main run uses as layer2.
    ''' </summary>
    Public Sub UncheckView()
        Dim args As Object() = New Object(DriveQueue.ReduceProject(64968) - 1) {}
        args(DriveQueue.ReduceProject(64972)) = DriveQueue.ReduceProject(64976)
        ImageAttribute.ReduceProject(ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)))
        args = New Object(DriveQueue.ReduceProject(64980) - 1) {}
        args(DriveQueue.ReduceProject(64984)) = DriveQueue.ReduceProject(64988)
        UpdateGroupAttributes(ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), OutlineProvider.ReduceProject(13857))
    End Sub

    ''' <summary>
    ''' Inside one transaction, opens the group ImageAttribute.acw gives for groupName, selects
    ''' through the active Editor everything matching a two-entry TypedValue filter (a DriveQueue
    ''' type code with string 14097, and another with layerName), adds each selected block reference
    ''' to the group when DeploymentContext does not report it as a member, and writes a coordinate
    ''' of the block's position, as text, into each attribute whose DatabaseDictionary value passes
    ''' the DeviceLoader test against string 14110 or 14113.
    ''' </summary>
    Private Sub UpdateGroupAttributes(ByVal groupName As String, ByVal layerName As String)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim filter As SelectionFilter
        Dim selResult As PromptSelectionResult
        Dim filterValues As TypedValue()
        Dim grp As Group
        Dim selSet As SelectionSet
        Dim attCol As AttributeCollection
        Dim blockRef As BlockReference
        Dim attRef As AttributeReference
        Dim filterValue As TypedValue
        Dim position As Point3d
        Dim coordinate As Double
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            grp = DirectCast(LineInfo.ReduceProject(tr, ImageAttribute.acw(groupName), CType(DriveQueue.ReduceProject(64992), OpenMode)), Group)
            ' filterValue is one TypedValue reused for both entries: ReferenceStack sets its code
            ' and value, and it is boxed with CObj, which copies the structure, before
            ' ViewDesigner stores it at a DriveQueue index, so each entry keeps its own values.
            filterValues = New TypedValue(DriveQueue.ReduceProject(64996) - 1) {}
            ReferenceStack.ReduceProject(filterValue, DriveQueue.ReduceProject(65000), OutlineProvider.ReduceProject(14097))
            ViewDesigner.ReduceProject(filterValues, CObj(filterValue), DriveQueue.ReduceProject(65004))
            ReferenceStack.ReduceProject(filterValue, DriveQueue.ReduceProject(65008), layerName)
            ViewDesigner.ReduceProject(filterValues, CObj(filterValue), DriveQueue.ReduceProject(65012))
            filter = AssemblyOptions.ReduceProject(filterValues)
            selResult = RegistrySettings.ReduceProject(BitmapService.ReduceProject(doc), filter)
            ' Nothing is selected or changed when the PromptSelectionResult status differs from
            ' the DriveQueue value; RegistryAttribute still runs on the transaction.
            If CInt(PcitureAttribute.ReduceProject(selResult)) = DriveQueue.ReduceProject(65016) Then
                selSet = MemoryStack.ReduceProject(selResult)
                For Each selObj As SelectedObject In selSet
                    ' Every selected object is cast with DirectCast to BlockReference, so an
                    ' object of another type would throw InvalidCastException and end the method.
                    blockRef = DirectCast(LineInfo.ReduceProject(tr, OutlineSite.ReduceProject(selObj), CType(DriveQueue.ReduceProject(65020), OpenMode)), BlockReference)
                    ' The empty Catch means a failure in the membership test or the add skips only
                    ' that step, and the attribute update for the same block still runs.
                    Try
                        If Not DeploymentContext.ReduceProject(grp, blockRef) Then
                            BitmapHelper.ReduceProject(grp, OutlineSite.ReduceProject(selObj))
                        End If
                    Catch ex As Exception
                    End Try
                    attCol = AddinEditor.ReduceProject(blockRef)
                    For Each attId As ObjectId In attCol
                        attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(65024), OpenMode)), AttributeReference)
                        ' Each attribute is tested against both strings separately; a match writes
                        ' one coordinate of the block's position, chosen by a DriveQueue index,
                        ' and the two tests use different indexes.
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(65028) <> 0) = DriveQueue.ReduceProject(65032) Then
                            position = BookmarkManager.ReduceProject(blockRef)
                            coordinate = DriveResolver.ReduceProject(position, DriveQueue.ReduceProject(65036))
                            TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(coordinate))
                        End If
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(65040) <> 0) = DriveQueue.ReduceProject(65044) Then
                            position = BookmarkManager.ReduceProject(blockRef)
                            coordinate = DriveResolver.ReduceProject(position, DriveQueue.ReduceProject(65048))
                            TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(coordinate))
                        End If
                    Next
                Next
            End If
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Builds segments table by table and recursively for children. tableIds gains each table's
    ''' BoundaryId and is not cleared between tables within one call, so every later call in this
    ''' routine receives the ids gathered for earlier tables too. level is raised ByRef before each
    ''' descent and is not lowered afterwards, so siblings handled later see the raised value.
    ''' </summary>
    Public Sub ReduceProject(ByVal tables As List(Of StubTable), ByRef lineItems As List(Of MethodProvider), ByVal points As List(Of AssemblyScope), ByVal message As String, ByRef stage As Long, ByVal total As Long, ByVal result As System.Windows.Forms.DialogResult, ByRef level As Long, ByVal layerName As String, ByVal token As SolutionToken)
        Dim tableIds As List(Of ObjectId), groupIds As List(Of ObjectId)
        Dim groupName As String
        Dim i As Long, j As Long
        Dim startPoint As AssemblyScope
        Dim lastIndex As Long, k As Long
        Dim vertices As List(Of AssemblyScope)
        Dim table As StubTable = New StubTable()
        vertices = SelectionDictionary.ReduceProject()
        tableIds = FileSite.ReduceProject()
        Dim endPoint As AssemblyScope
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim pline As Polyline
        Dim args As Object() = New Object(DriveQueue.ReduceProject(65052) - 1) {}
        args(DriveQueue.ReduceProject(65056)) = DriveQueue.ReduceProject(65060)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ImageAttribute.ReduceProject(groupName)
        groupIds = ImageAttribute.acv(groupName)
        Dim nullId As ObjectId
        For i = DriveQueue.ReduceProject(65064) To AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(65068) Step DriveQueue.ReduceProject(65180)
            table = ConfigScope.ReduceProject(tables, CInt(i))
            ToolbarSerializer.ReduceProject(tableIds, CType(table.BoundaryId, ObjectId))
            ' result only picks the mode of the first nine-argument call for each table; the call
            ' made after the children always uses a third DriveQueue mode.
            If CInt(result) = DriveQueue.ReduceProject(65072) Then
                ReduceProject(tableIds, DriveQueue.ReduceProject(65076), lineItems, points, message, total, stage, layerName, token)
            Else
                ReduceProject(tableIds, DriveQueue.ReduceProject(65080), lineItems, points, message, total, stage, layerName, token)
            End If
            GroupService.ReduceProject(tableIds)
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                ' Every member of a looked-up group is read in one transaction; members that are
                ' not Polyline are skipped after GetVertices has read them.
                For j = DriveQueue.ReduceProject(65084) To StreamAttribute.ReduceProject(groupIds) - DriveQueue.ReduceProject(65088) Step DriveQueue.ReduceProject(65152)
                    vertices = TemplateScope.GetVertices(BitmapLoader.ReduceProject(groupIds, CInt(j)), "", DriveQueue.ReduceProject(65092) <> 0, DriveQueue.ReduceProject(65096))
                    ent = DirectCast(LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(groupIds, CInt(j)), CType(DriveQueue.ReduceProject(65100), OpenMode)), Entity)
                    If TypeOf ent Is Polyline Then
                        pline = DirectCast(ent, Polyline)
                        ' When MenuItemLayout.ReduceProject(pline) is True the segment bound is
                        ' the vertex count, otherwise the count less a DriveQueue value; the end
                        ' point of a segment is the vertex at k plus a DriveQueue step or a fixed
                        ' vertex, as the two 1/0 tests decide.
                        If MenuItemLayout.ReduceProject(pline) Then
                            lastIndex = MenuItemResolver.ReduceProject(vertices)
                        End If
                        If Not MenuItemLayout.ReduceProject(pline) Then
                            lastIndex = MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(65104)
                        End If
                        For k = DriveQueue.ReduceProject(65108) To lastIndex - DriveQueue.ReduceProject(65112) Step DriveQueue.ReduceProject(65148)
                            startPoint = New AssemblyScope
                            If (If(k = lastIndex - DriveQueue.ReduceProject(65116), 1, 0) = DriveQueue.ReduceProject(65120)) Or (If(MenuItemLayout.ReduceProject(pline), 1, 0) = DriveQueue.ReduceProject(65124)) Then
                                endPoint.lockInitialized = ImageService.ReduceProject(vertices, CInt(k + DriveQueue.ReduceProject(65128))).lockInitialized
                                endPoint.windowCollection = ImageService.ReduceProject(vertices, CInt(k + DriveQueue.ReduceProject(65132))).windowCollection
                            Else
                                endPoint.lockInitialized = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(65136)).lockInitialized
                                endPoint.windowCollection = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(65140)).windowCollection
                            End If
                            startPoint.lockInitialized = ImageService.ReduceProject(vertices, CInt(k)).lockInitialized
                            startPoint.windowCollection = ImageService.ReduceProject(vertices, CInt(k)).windowCollection
                            ' Only start points are tested: the first one that fe.ReduceProject
                            ' finds in the table adds the outline's id to tableIds and ends that
                            ' outline's scan, so one outline is added at most once per table.
                            If fe.ReduceProject(table.ReduceProject(), startPoint) <> DriveQueue.ReduceProject(65144) Then
                                ToolbarSerializer.ReduceProject(tableIds, StubQueue.ReduceProject(pline))
                                Exit For
                            End If
                        Next
                    End If
                Next
                RegistryAttribute.ReduceProject(tr)
            End Using
            args = New Object(DriveQueue.ReduceProject(65156) - 1) {}
            args(DriveQueue.ReduceProject(65160)) = DriveQueue.ReduceProject(65164)
            ' tableIds goes to ImageAttribute.ReduceProject under a looked-up name with a default
            ' ObjectId.
            ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing)), tableIds, nullId)
            ' Children are handled before this table's last nine-argument call, with level raised
            ' by a DriveQueue step.
            If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(65168) Then
                level = level + DriveQueue.ReduceProject(65172)
                ReduceProject(table.Children, lineItems, points, message, stage, total, result, level, layerName, token)
            End If
            ReduceProject(tableIds, DriveQueue.ReduceProject(65176), lineItems, points, message, total, stage, layerName, token)
        Next
    End Sub

    ''' <summary>
    ''' Builds segment entities from each id within one transaction. A Circle only gets a DriveQueue
    ''' value through StreamDesigner; any other entity is cast to Polyline, and each segment's start
    ''' and end point, a mode, the outline's stored data and lineItems go to the seven-argument
    ''' ReduceProject, whose returned ids are collected once each. The collected ids then go to the
    ''' draw-order routine and to a looked-up group.
    ''' </summary>
    Public Sub ReduceProject(ByVal ids As List(Of ObjectId), ByVal mode As Integer, ByRef lineItems As List(Of MethodProvider), ByVal points As List(Of AssemblyScope), ByVal message As String, ByRef total As Long, ByVal stage As Long, ByVal layerName As String, ByVal token As SolutionToken)
        Dim groupName As String
        Dim data As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim i As Long
        Dim startPoint As AssemblyScope
        Dim lastIndex As Long, k As Long
        Dim resultIds As List(Of ObjectId)
        Dim vertices As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        codes = DeploymentTable.ReduceProject()
        data = MemoryAttribute.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        resultIds = FileSite.ReduceProject()
        Dim endPoint As AssemblyScope
        Dim pointMode As Integer
        Dim ent As Entity
        Dim pline As Polyline
        Dim newId As ObjectId
        Dim args As Object() = New Object(DriveQueue.ReduceProject(65184) - 1) {}
        args(DriveQueue.ReduceProject(65188)) = DriveQueue.ReduceProject(65192)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        ImageAttribute.ReduceProject(groupName)
        Dim vertex As AssemblyScope
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For i = DriveQueue.ReduceProject(65196) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(65200) Step DriveQueue.ReduceProject(65304)
                ent = DirectCast(LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, CInt(i)), CType(DriveQueue.ReduceProject(65204), OpenMode)), Entity)
                If TypeOf ent Is Circle Then
                    StreamDesigner.ReduceProject(ent, DriveQueue.ReduceProject(65208))
                Else
                    ' Every id that is not a Circle must be a Polyline, since DirectCast throws
                    ' InvalidCastException for any other entity type.
                    pline = DirectCast(ent, Polyline)
                    vertices = TemplateScope.GetVertices(StubQueue.ReduceProject(pline), "", DriveQueue.ReduceProject(65212) <> 0, DriveQueue.ReduceProject(65216))
                    If MenuItemLayout.ReduceProject(pline) Then
                        lastIndex = MenuItemResolver.ReduceProject(vertices)
                    End If
                    If Not MenuItemLayout.ReduceProject(pline) Then
                        lastIndex = MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(65220)
                    End If
                    ' The outline's stored data is read once, by the id StubQueue gives, and the
                    ' same data goes with every segment of the outline.
                    DomainSerializer.ReduceProject(StubQueue.ReduceProject(pline), codes, data)
                    ' In the mode tested against DriveQueue(65224), data that SymbolResolver
                    ' measures above the threshold has one entry set to an empty string before any
                    ' segment is built.
                    If mode = DriveQueue.ReduceProject(65224) Then
                        If SymbolResolver.ReduceProject(data) > DriveQueue.ReduceProject(65228) Then
                            DirectoryConverter.ReduceProject(data, DriveQueue.ReduceProject(65232), "")
                        End If
                    End If
                    For k = DriveQueue.ReduceProject(65236) To lastIndex - DriveQueue.ReduceProject(65240) Step DriveQueue.ReduceProject(65300)
                        startPoint = New AssemblyScope
                        endPoint = New AssemblyScope
                        ' The end point is the vertex at k plus a DriveQueue step when either 1/0
                        ' test passes, otherwise a fixed vertex chosen by DriveQueue.
                        If (If(k = lastIndex - DriveQueue.ReduceProject(65244), 1, 0) = DriveQueue.ReduceProject(65248)) Or (If(MenuItemLayout.ReduceProject(pline), 1, 0) = DriveQueue.ReduceProject(65252)) Then
                            vertex = ImageService.ReduceProject(vertices, CInt(k + DriveQueue.ReduceProject(65256)))
                            endPoint.lockInitialized = vertex.lockInitialized
                            vertex = ImageService.ReduceProject(vertices, CInt(k + DriveQueue.ReduceProject(65260)))
                            endPoint.windowCollection = vertex.windowCollection
                        Else
                            vertex = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(65264))
                            endPoint.lockInitialized = vertex.lockInitialized
                            vertex = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(65268))
                            endPoint.windowCollection = vertex.windowCollection
                        End If
                        vertex = ImageService.ReduceProject(vertices, CInt(k))
                        startPoint.lockInitialized = vertex.lockInitialized
                        vertex = ImageService.ReduceProject(vertices, CInt(k))
                        startPoint.windowCollection = vertex.windowCollection
                        pointMode = mode
                        ' For any mode other than the one tested here, each segment's mode comes
                        ' from fe.ReduceProject on its two points, points and layerName, choosing
                        ' between two DriveQueue values; that one mode is passed on unchanged.
                        If pointMode <> DriveQueue.ReduceProject(65272) Then
                            If fe.ReduceProject(startPoint, endPoint, points, layerName) Then
                                pointMode = DriveQueue.ReduceProject(65276)
                            Else
                                pointMode = DriveQueue.ReduceProject(65280)
                            End If
                        End If
                        newId = ReduceProject(startPoint, endPoint, pointMode, CObj(data), lineItems, layerName, token)
                        ' ReferenceProvider keeps resultIds free of repeats when the
                        ' seven-argument call returns an id already gathered.
                        If Not ReferenceProvider.ReduceProject(resultIds, newId) Then
                            ToolbarSerializer.ReduceProject(resultIds, newId)
                        End If
                        ' stage is ByVal here, so the count raised below stays local to this call.
                        ' A match of the LineLoader.fz check returns from inside the Using block:
                        ' the transaction is disposed without RegistryAttribute, and the
                        ' draw-order and group steps at the end do not run.
                        LineLoader.ReduceProject(message, DriveQueue.ReduceProject(65284), total, stage)
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(65288) <> 0), DriveQueue.ReduceProject(65292) <> 0) Then
                            Return
                        End If
                        stage = stage + DriveQueue.ReduceProject(65296)
                    Next
                End If
            Next
            RegistryAttribute.ReduceProject(tr)
        End Using
        Dim emptyId As ObjectId
        ' resultIds goes to the draw-order routine with a default ObjectId as id, and then to
        ' groupName's group.
        ReduceProject(resultIds, emptyId)
        ImageAttribute.ReduceProject(groupName, resultIds, emptyId)
    End Sub

    ''' <summary>
    ''' Builds MenuItemSerializer lists from points for two id sets (the members of a looked-up
    ''' group, and ids), then for each item built from ids adds to result what the two-argument
    ''' ReduceProject returns for it against the group items, and gathers the bo values of result,
    ''' cast to ObjectId, into itemIds. itemIds is then added to another looked-up group and result
    ''' is returned.
    ''' </summary>
    Private Function BuildItemList(ByVal points As List(Of AssemblyScope), ByVal ids As List(Of ObjectId)) As List(Of MenuItemSerializer)
        Dim vertices As List(Of AssemblyScope)
        Dim itemIds As List(Of ObjectId)
        Dim result As List(Of MenuItemSerializer), selected As List(Of MenuItemSerializer), groupItems As List(Of MenuItemSerializer)
        Dim groupName As String
        Dim item As MenuItemSerializer
        Dim i As Integer, j As Integer
        Dim args As Object() = New Object(DriveQueue.ReduceProject(65308) - 1) {}
        args(DriveQueue.ReduceProject(65312)) = DriveQueue.ReduceProject(65316)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        groupItems = ToolbarManager.ReduceProject()
        selected = ToolbarManager.ReduceProject()
        args = New Object(DriveQueue.ReduceProject(65320) - 1) {}
        args(DriveQueue.ReduceProject(65324)) = DriveQueue.ReduceProject(65328)
        groupItems = ReferenceSite.ReduceProject(ImageAttribute.acv(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))), points)
        selected = ReferenceSite.ReduceProject(ids, points)
        vertices = SelectionDictionary.ReduceProject()
        itemIds = FileSite.ReduceProject()
        result = ToolbarManager.ReduceProject()
        Dim subItem As MenuItemSerializer
        Dim emptyId As ObjectId
        For i = DriveQueue.ReduceProject(65332) To MenuSettings.ReduceProject(selected) - DriveQueue.ReduceProject(65336) Step DriveQueue.ReduceProject(65352)
            item = AddinStack.ReduceProject(selected, i)
            vertices = item.lockInitialized
            ProcessTable.ReduceProject(result, ReduceProject(groupItems, item))
            For j = DriveQueue.ReduceProject(65340) To MenuSettings.ReduceProject(result) - DriveQueue.ReduceProject(65344) Step DriveQueue.ReduceProject(65348)
                subItem = AddinStack.ReduceProject(result, j)
                ToolbarSerializer.ReduceProject(itemIds, CType(subItem.bo, ObjectId))
            Next
        Next
        ImageAttribute.ReduceProject(groupName, itemIds, emptyId)
        Return result
    End Function

    Private Sub UpdateItemList(ByVal items As List(Of MenuItemSerializer), ByVal tables As List(Of StubTable), ByVal points As List(Of AssemblyScope), ByVal token As SolutionToken, Optional ByRef level As Integer = 1)
        Dim i As Integer
        Dim vertices As List(Of AssemblyScope)
        Dim item As MenuItemSerializer
        Dim t As Integer
        Dim table As StubTable
        Dim tableItems As List(Of MenuItemSerializer)
        Dim k As Integer, index As Integer
        Dim vertex As AssemblyScope
        For i = DriveQueue.ReduceProject(65356) To MenuSettings.ReduceProject(items) - DriveQueue.ReduceProject(65360) Step DriveQueue.ReduceProject(65364)
            item = AddinStack.ReduceProject(items, i)
            vertices = item.lockInitialized
            DeploymentSerializer.ReduceProject(vertices, CType(item.bo, ObjectId))
            item.lockInitialized = vertices
            Project.ReduceProject(items, i, item)
        Next
        For t = DriveQueue.ReduceProject(65368) To AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(65372) Step DriveQueue.ReduceProject(65392)
            table = ConfigScope.ReduceProject(tables, t)
            tableItems = RegistryFactory.ReduceProject(items, table)
            For k = DriveQueue.ReduceProject(65376) To MenuItemResolver.ReduceProject(table.ReduceProject()) - DriveQueue.ReduceProject(65380) Step DriveQueue.ReduceProject(65388)
                vertex = table.ReduceProject(k)
                index = CInt(fe.OrderBookmark(points, vertex))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Walks the members of one looked-up group that are not in a second group, and for each vertex
    ''' matched in points whose ar id no member of the second group uses, passes the entity to
    ''' SelectionOptions and drops the point through RegistryService. usedIds is gathered from the
    ''' second group first, and the checks then share one transaction.
    ''' </summary>
    Private Sub RemoveUnusedEntities(ByVal points As List(Of AssemblyScope))
        Dim vertices As List(Of AssemblyScope)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim id As ObjectId
        Dim index As Integer
        Dim usedIds As List(Of ObjectId), allIds As List(Of ObjectId)
        Dim groupName As String
        Dim point As AssemblyScope
        Dim lineGroupName As String
        Dim lineIds As List(Of ObjectId)
        Dim i As Integer, j As Integer, m As Integer, n As Integer
        Dim ent As Entity
        Dim args As Object() = New Object(DriveQueue.ReduceProject(65560) - 1) {}
        args(DriveQueue.ReduceProject(65564)) = DriveQueue.ReduceProject(65568)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(65572) - 1) {}
        args(DriveQueue.ReduceProject(65576)) = DriveQueue.ReduceProject(65580)
        lineGroupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        allIds = ImageAttribute.acv(groupName)
        lineIds = ImageAttribute.acv(lineGroupName)
        usedIds = FileSite.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        ' Each member of the second group gets its own transaction, used while GetVertices reads
        ' it; the ar id of every point matched to one of its vertices goes into usedIds.
        For i = DriveQueue.ReduceProject(65584) To StreamAttribute.ReduceProject(lineIds) - DriveQueue.ReduceProject(65588) Step DriveQueue.ReduceProject(65616)
            id = BitmapLoader.ReduceProject(lineIds, i)
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                vertices = TemplateScope.GetVertices(id, "", DriveQueue.ReduceProject(65592) <> 0, DriveQueue.ReduceProject(65596))
                For j = DriveQueue.ReduceProject(65600) To MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(65604) Step DriveQueue.ReduceProject(65612)
                    index = CInt(fe.OrderBookmark(points, ImageService.ReduceProject(vertices, j)))
                    If index <> DriveQueue.ReduceProject(65608) Then
                        point = ImageService.ReduceProject(points, index)
                        ToolbarSerializer.ReduceProject(usedIds, CType(point.ar, ObjectId))
                    End If
                Next
            End Using
        Next
        ' Distinct keeps the first occurrence of each id, so usedIds holds each id once for the
        ' membership tests below.
        usedIds = usedIds.Distinct().ToList()
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For m = DriveQueue.ReduceProject(65620) To StreamAttribute.ReduceProject(allIds) - DriveQueue.ReduceProject(65624) Step DriveQueue.ReduceProject(65660)
                id = BitmapLoader.ReduceProject(allIds, m)
                ' Members that also belong to the second group are skipped.
                If Not ReferenceProvider.ReduceProject(lineIds, id) Then
                    vertices = TemplateScope.GetVertices(id, "", DriveQueue.ReduceProject(65628) <> 0, DriveQueue.ReduceProject(65632))
                    For n = DriveQueue.ReduceProject(65636) To MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(65640) Step DriveQueue.ReduceProject(65656)
                        ' The position is looked up afresh for each vertex, so removals from
                        ' points earlier in this loop do not leave a stale index.
                        index = CInt(fe.OrderBookmark(points, ImageService.ReduceProject(vertices, n)))
                        If index <> DriveQueue.ReduceProject(65644) Then
                            point = ImageService.ReduceProject(points, index)
                            If Not ReferenceProvider.ReduceProject(usedIds, CType(point.ar, ObjectId)) Then
                                ' The entity is opened through ToolbarCollection with a DriveQueue
                                ' mode and an extra DriveQueue Boolean, and it is passed to
                                ' SelectionOptions and dropped from points only when FormEventArgs
                                ' returns False for it.
                                ent = DirectCast(ToolbarCollection.ReduceProject(tr, CType(point.ar, ObjectId), CType(DriveQueue.ReduceProject(65648), OpenMode), DriveQueue.ReduceProject(65652) <> 0), Entity)
                                If Not FormEventArgs.ReduceProject(ent) Then
                                    SelectionOptions.ReduceProject(ent)
                                    RegistryService.ReduceProject(points, index)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Collects ids and id into one list and passes it, when its count exceeds a DriveQueue
    ''' threshold, to SymbolStack.ReduceProject together with the DrawOrderTable of model space.
    ''' Both parameters are optional: ids left as Nothing adds nothing, and id is added only when
    ''' both SolutionSerializer tests pass.
    ''' </summary>
    Public Sub ReduceProject(Optional ByVal ids As List(Of ObjectId) = Nothing, Optional ByVal id As ObjectId = Nothing)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim allIds As List(Of ObjectId) = FileSite.ReduceProject()
        If ids IsNot Nothing Then
            PluginStack.ReduceProject(allIds, ids)
        End If
        Dim bt As BlockTable
        Dim space As BlockTableRecord
        Dim drawOrder As DrawOrderTable
        Dim emptyId As ObjectId
        ' And evaluates both SolutionSerializer tests, one against WindowEditor.ReduceProject()
        ' and one against a default ObjectId.
        If SolutionSerializer.ReduceProject(id, WindowEditor.ReduceProject()) And SolutionSerializer.ReduceProject(id, emptyId) Then
            ToolbarSerializer.ReduceProject(allIds, id)
        End If
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ' The block table, the model space record and its DrawOrderTable are opened in turn
            ' through LineInfo, each with a DriveQueue open mode; the DrawOrderTable id comes from
            ' PartitionStream on the model space record.
            bt = DirectCast(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(SelectionEditor.ReduceProject(doc)), CType(DriveQueue.ReduceProject(66320), OpenMode)), BlockTable)
            space = DirectCast(LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(bt, BlockTableRecord.ModelSpace), CType(DriveQueue.ReduceProject(66324), OpenMode)), BlockTableRecord)
            drawOrder = DirectCast(LineInfo.ReduceProject(tr, PartitionStream.ReduceProject(space), CType(DriveQueue.ReduceProject(66328), OpenMode)), DrawOrderTable)
            If StreamAttribute.ReduceProject(allIds) > DriveQueue.ReduceProject(66332) Then
                SymbolStack.ReduceProject(drawOrder, BuilderInfo.ReduceProject(ProjectConverter.ReduceProject(allIds)))
            End If
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Puts tables in the order fe.ReduceProject gives with logPosition, then, per table in its own
    ''' transaction, chooses the start vertex of a Polyline outline, stores it on the outline,
    ''' rebuilds the vertex list from it, orders the children the same way, and, when
    ''' token.chkNumeration is set, adjusts the list and the outline's vertices. The sorted list is
    ''' returned; the tables parameter is ByVal, so the caller's variable changes only through the
    ''' return value.
    ''' </summary>
    Public Function ReduceProject(ByVal tables As List(Of StubTable), ByVal token As SolutionToken) As List(Of StubTable)
        Dim sizes As Double()
        Dim i As Integer, minIndex As Integer, j As Integer, lastTable As Integer, lastVertex As Integer
        Dim sorted As List(Of StubTable)
        Dim table As StubTable = New StubTable()
        sizes = New Double(AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(66336) + DriveQueue.ReduceProject(66340) - 1) {}
        Dim minPoint As AssemblyScope
        minPoint = New AssemblyScope
        Dim result As List(Of StubTable)
        Dim vertex As AssemblyScope
        vertex = New AssemblyScope
        ' sorted is the list fe.ReduceProject returns from tables and logPosition, which holds
        ' whatever DisposeAspect() last stored, or 0 before any call; lastTable is fixed from its
        ' count before the loop.
        sorted = fe.ReduceProject(tables, logPosition)
        lastTable = AssemblyCollection.ReduceProject(sorted) - DriveQueue.ReduceProject(66344)
        Dim data As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim ent As Entity
        Dim pline As Polyline
        Dim area As Double
        Dim pointResult As PromptPointResult
        Dim vertices As List(Of AssemblyScope)
        Dim lastIndex As Integer, startIndex As Integer
        Dim dx As Double, dy As Double, marginX As Double, marginY As Double
        Dim minBound As Double(), maxBound As Double()
        Dim k As Integer
        Dim pickedPoint As Point3d
        Dim picked As AssemblyScope
        Dim answer As System.Windows.Forms.DialogResult
        Dim n As Integer
        Dim child As StubTable
        Dim childPoints As List(Of AssemblyScope)
        Dim reordered As List(Of AssemblyScope)
        Dim extents As Extents3d
        Dim corner As Point3d
        Dim item As AssemblyScope
        Dim promptArgs As Object()
        Dim other As AssemblyScope
        Dim xValue As Double
        Dim pt2d As Point2d
        For i = DriveQueue.ReduceProject(66348) To lastTable Step DriveQueue.ReduceProject(66784)
            data = MemoryAttribute.ReduceProject()
            codes = DeploymentTable.ReduceProject()
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ed = BitmapService.ReduceProject(doc)
            ' Each table gets its own transaction and its boundary is opened by BoundaryId; only a
            ' Polyline boundary goes through a start-vertex rule.
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                table = ConfigScope.ReduceProject(sorted, i)
                ent = DirectCast(LineInfo.ReduceProject(tr, CType(table.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(66352), OpenMode)), Entity)
                If TypeOf ent Is Polyline Then
                    pline = DirectCast(ent, Polyline)
                    If MenuItemLayout.ReduceProject(pline) Then
                        ' area comes from fe.aap on the table's vertices; below the DriveQueue.aaa
                        ' threshold the list first passes through DirectoryScope.ReduceProject, so
                        ' indexes found below refer to the list after that call.
                        area = fe.aap(table.ReduceProject())
                        If area < DriveQueue.aaa(66356) Then
                            DirectoryScope.ReduceProject(table.ReduceProject())
                        End If
                        lastVertex = MenuItemResolver.ReduceProject(table.ReduceProject()) - DriveQueue.ReduceProject(66364)
                        ' Each of the four start rules ends the same way: string 14176 and the
                        ' chosen index are appended to codes and data, written to the outline
                        ' through DomainSerializer.OrderBookmark, and the table's vertex list is
                        ' replaced by the list fe.ReduceProject builds from that index.
                        If timerPosition = DriveQueue.ReduceProject(66368) Then
                            For j = DriveQueue.ReduceProject(66372) To lastVertex Step DriveQueue.ReduceProject(66384)
                                vertex = table.ReduceProject(j)
                                ' The vertex with the smallest lockInitialized wins, and the
                                ' strict > keeps the earliest on ties: with values 5, 3, 3 in loop
                                ' order the first 3 is chosen.
                                If j = DriveQueue.ReduceProject(66376) Then
                                    minPoint = vertex
                                    minIndex = DriveQueue.ReduceProject(66380)
                                ElseIf minPoint.lockInitialized > vertex.lockInitialized Then
                                    minPoint = vertex
                                    minIndex = j
                                End If
                            Next
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66388))
                            ToolbarProvider.ReduceProject(data, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66392))
                            ToolbarProvider.ReduceProject(data, CObj(minIndex))
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(pline), codes, data)
                            child = table
                            childPoints = child.ReduceProject()
                            reordered = fe.ReduceProject(childPoints, minIndex)
                            child.ReduceProject(childPoints)
                            table.ReduceProject(reordered)
                        ElseIf timerPosition = DriveQueue.ReduceProject(66396) Then
                            For j = DriveQueue.ReduceProject(66400) To lastVertex Step DriveQueue.ReduceProject(66412)
                                vertex = table.ReduceProject(j)
                                If j = DriveQueue.ReduceProject(66404) Then
                                    minPoint = vertex
                                    minIndex = DriveQueue.ReduceProject(66408)
                                ElseIf minPoint.windowCollection < vertex.windowCollection Then
                                    minPoint = vertex
                                    minIndex = j
                                End If
                            Next
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66416))
                            ToolbarProvider.ReduceProject(data, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66420))
                            ToolbarProvider.ReduceProject(data, CObj(minIndex))
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(pline), codes, data)
                            child = table
                            childPoints = child.ReduceProject()
                            reordered = fe.ReduceProject(childPoints, minIndex)
                            child.ReduceProject(childPoints)
                            table.ReduceProject(reordered)
                        ElseIf timerPosition = DriveQueue.ReduceProject(66424) Then
                            ' The target point takes one coordinate from the extents corner
                            ' ActivityLoader gives and the other from the corner DeviceScope
                            ' gives, and fe.ReduceProject picks the table vertex for it.
                            extents = QueueInfo.ReduceProject(pline)
                            corner = ActivityLoader.ReduceProject(extents)
                            minPoint.lockInitialized = QueueSet.ReduceProject(corner)
                            extents = QueueInfo.ReduceProject(pline)
                            corner = DeviceScope.ReduceProject(extents)
                            minPoint.windowCollection = MethodDictionary.ReduceProject(corner)
                            minIndex = fe.ReduceProject(minPoint, table.ReduceProject())
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66428))
                            ToolbarProvider.ReduceProject(data, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66432))
                            ToolbarProvider.ReduceProject(data, CObj(minIndex))
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(pline), codes, data)
                            child = table
                            childPoints = child.ReduceProject()
                            reordered = fe.ReduceProject(childPoints, minIndex)
                            child.ReduceProject(childPoints)
                            table.ReduceProject(reordered)
                        ElseIf timerPosition = DriveQueue.ReduceProject(66436) Then
                            ' Each pass reads the outline's vertices, works out their bounding
                            ' box, widens it, zooms to it, shows a message box with strings 14207
                            ' and 14278, and asks for a point with prompt string 14305.
                            Do
                                ProcessManager.ReduceProject(pline)
                                minBound = New Double(DriveQueue.ReduceProject(66440) - 1) {}
                                maxBound = New Double(DriveQueue.ReduceProject(66444) - 1) {}
                                minBound(DriveQueue.ReduceProject(66448)) = DriveQueue.aaa(66452)
                                minBound(DriveQueue.ReduceProject(66460)) = DriveQueue.aaa(66464)
                                minBound(DriveQueue.ReduceProject(66472)) = DriveQueue.aaa(66476)
                                maxBound(DriveQueue.ReduceProject(66484)) = DriveQueue.aaa(66488)
                                maxBound(DriveQueue.ReduceProject(66496)) = DriveQueue.aaa(66500)
                                maxBound(DriveQueue.ReduceProject(66508)) = DriveQueue.aaa(66512)
                                vertices = TemplateScope.GetVertices(StubQueue.ReduceProject(pline), "", DriveQueue.ReduceProject(66520) <> 0, DriveQueue.ReduceProject(66524))
                                lastIndex = MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(66528)
                                For k = DriveQueue.ReduceProject(66532) To lastIndex Step DriveQueue.ReduceProject(66588)
                                    item = ImageService.ReduceProject(vertices, k)
                                    dx = item.lockInitialized
                                    item = ImageService.ReduceProject(vertices, k)
                                    dy = item.windowCollection
                                    EditorHelper.UpdateBounds(minBound, maxBound, dx, dy)
                                    If k = DriveQueue.ReduceProject(66536) Then
                                        minBound(DriveQueue.ReduceProject(66540)) = dx
                                        maxBound(DriveQueue.ReduceProject(66544)) = dx
                                        minBound(DriveQueue.ReduceProject(66548)) = dy
                                        maxBound(DriveQueue.ReduceProject(66552)) = dy
                                    Else
                                        If dx < minBound(DriveQueue.ReduceProject(66556)) Then
                                            minBound(DriveQueue.ReduceProject(66560)) = dx
                                        End If
                                        If dy < minBound(DriveQueue.ReduceProject(66564)) Then
                                            minBound(DriveQueue.ReduceProject(66568)) = dy
                                        End If
                                        If dx > maxBound(DriveQueue.ReduceProject(66572)) Then
                                            maxBound(DriveQueue.ReduceProject(66576)) = dx
                                        End If
                                        If dy > maxBound(DriveQueue.ReduceProject(66580)) Then
                                            maxBound(DriveQueue.ReduceProject(66584)) = dy
                                        End If
                                    End If
                                Next
                                ' dx and dy are bound differences divided by DriveQueue.aaa values
                                ' and push the bounds outward; marginX and marginY, from
                                ' ClientDesigner on the widened differences, are applied again in
                                ' the ZoomWindow call, whose arguments go maximum, minimum,
                                ' maximum, minimum.
                                dx = (maxBound(DriveQueue.ReduceProject(66592)) - minBound(DriveQueue.ReduceProject(66596))) / DriveQueue.aaa(66600)
                                dy = (maxBound(DriveQueue.ReduceProject(66608)) - minBound(DriveQueue.ReduceProject(66612))) / DriveQueue.aaa(66616)
                                maxBound(DriveQueue.ReduceProject(66624)) = maxBound(DriveQueue.ReduceProject(66628)) + dx
                                maxBound(DriveQueue.ReduceProject(66632)) = maxBound(DriveQueue.ReduceProject(66636)) + dy
                                minBound(DriveQueue.ReduceProject(66640)) = minBound(DriveQueue.ReduceProject(66644)) - dx
                                minBound(DriveQueue.ReduceProject(66648)) = minBound(DriveQueue.ReduceProject(66652)) - dy
                                marginX = ClientDesigner.ReduceProject(maxBound(DriveQueue.ReduceProject(66656)) - minBound(DriveQueue.ReduceProject(66660))) / DriveQueue.aaa(66664)
                                marginY = ClientDesigner.ReduceProject(maxBound(DriveQueue.ReduceProject(66672)) - minBound(DriveQueue.ReduceProject(66676))) / DriveQueue.aaa(66680)
                                VectorSettings.ZoomWindow(maxBound(DriveQueue.ReduceProject(66688)) + marginX, minBound(DriveQueue.ReduceProject(66692)) - marginX, maxBound(DriveQueue.ReduceProject(66696)) + marginY, minBound(DriveQueue.ReduceProject(66700)) - marginY)
                                PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(14207), OutlineProvider.ReduceProject(14278), CType(DriveQueue.ReduceProject(66704), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(66708), System.Windows.Forms.MessageBoxIcon))
                                promptArgs = New Object(DriveQueue.ReduceProject(66712) - 1) {}
                                promptArgs(DriveQueue.ReduceProject(66716)) = DialogQueue.ReduceProject(OutlineProvider.ReduceProject(14207), TemplateScope.lockInitialized)
                                ' Activity.ReduceProject receives ed, prompt string 14305 and
                                ' promptArgs whose one filled slot holds string 14207 joined with
                                ' TemplateScope.lockInitialized; the result is cast to
                                ' PromptPointResult, and DirectCast throws if it is another type.
                                pointResult = DirectCast(Activity.ReduceProject(ed, Nothing, OutlineProvider.ReduceProject(14305), promptArgs, Nothing, Nothing, Nothing), PromptPointResult)
                                ' The loop ends when a pick maps to a vertex or the answer
                                ' differs from the retry value. Any other prompt status, such
                                ' as a cancelled prompt, ends it with no vertex chosen.
                                If CInt(ProcessResolver.ReduceProject(pointResult)) = DriveQueue.ReduceProject(66720) Then
                                    pickedPoint = BookmarkAttribute.ReduceProject(pointResult)
                                    picked = New AssemblyScope
                                    picked.lockInitialized = QueueSet.ReduceProject(pickedPoint)
                                    picked.windowCollection = MethodDictionary.ReduceProject(pickedPoint)
                                    ' The picked point becomes an AssemblyScope with its two
                                    ' coordinates and is matched to a table vertex by
                                    ' fe.ReduceProject; DriveQueue(66724) is the no-match value in
                                    ' this test, in the Else branch and in the test after the
                                    ' loop.
                                    startIndex = CInt(fe.ReduceProject(table.ReduceProject(), picked))
                                    If startIndex <> DriveQueue.ReduceProject(66724) Then
                                        Exit Do
                                    End If
                                    ' After a miss a message box asks again; only an answer equal
                                    ' to DriveQueue(66736) starts another pass, and any other
                                    ' answer leaves the loop with startIndex still at the no-match
                                    ' value.
                                    answer = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(14405)))), OutlineProvider.ReduceProject(13905), CType(DriveQueue.ReduceProject(66728), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(66732), System.Windows.Forms.MessageBoxIcon))
                                    If CInt(answer) <> DriveQueue.ReduceProject(66736) Then
                                        Exit Do
                                    End If
                                Else
                                    startIndex = DriveQueue.ReduceProject(66724)
                                    Exit Do
                                End If
                            Loop
                            ' With no vertex chosen the outline keeps its stored start and its
                            ' vertex order.
                            If startIndex <> DriveQueue.ReduceProject(66724) Then
                                FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66740))
                                ToolbarProvider.ReduceProject(data, OutlineProvider.ReduceProject(14176))
                                FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66744))
                                ToolbarProvider.ReduceProject(data, CObj(startIndex))
                                DomainSerializer.OrderBookmark(StubQueue.ReduceProject(pline), codes, data)
                                child = table
                                childPoints = child.ReduceProject()
                                reordered = fe.ReduceProject(childPoints, startIndex)
                                child.ReduceProject(childPoints)
                                table.ReduceProject(reordered)
                            End If
                            ' GroupResolver.ReduceProject runs on the outline after any start
                            ' index has been stored and the list reordered.
                            GroupResolver.ReduceProject(pline)
                        End If
                        ' Children are ordered by this same function recursively and the sorted
                        ' list is stored back on the table, and SymbolEditor then writes the table
                        ' back into sorted at i.
                        If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(66748) Then
                            table.ReduceProject(ReduceProject(table.Children, token))
                        End If
                        SymbolEditor.ReduceProject(sorted, i, table)
                    End If
                    ' Both reads of token.chkNumeration run. For closed outlines the list is
                    ' changed in three steps around DirectoryScope.ReduceProject, and the
                    ' entry removed in the third step is chosen by its position after the
                    ' second step.
                    If RegistryDictionary.ReduceProject(token.chkNumeration) And EditorConverter.ReduceProject(token.chkNumeration) Then
                        If MenuItemLayout.ReduceProject(pline) Then
                            DatabaseManager.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject(), ImageService.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject(), DriveQueue.ReduceProject(66752)))
                        End If
                        DirectoryScope.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject())
                        If MenuItemLayout.ReduceProject(pline) Then
                            RegistryService.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject(), MenuItemResolver.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject()) - DriveQueue.ReduceProject(66756))
                        End If
                        If Not MenuItemLayout.ReduceProject(pline) Then
                            ' For outlines where MenuItemLayout is False, each vertex of the
                            ' adjusted list is written back to the polyline at the same index n,
                            ' as a Point2d that EmulatorTable builds from its two coordinates.
                            For n = DriveQueue.ReduceProject(66760) To MenuItemResolver.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject()) - DriveQueue.ReduceProject(66764) Step DriveQueue.ReduceProject(66768)
                                item = ImageService.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject(), n)
                                xValue = item.lockInitialized
                                other = ImageService.ReduceProject(ConfigScope.ReduceProject(sorted, i).ReduceProject(), n)
                                EmulatorTable.ReduceProject(pt2d, xValue, other.windowCollection)
                                SelectionScope.ReduceProject(pline, n, pt2d)
                            Next
                        End If
                    End If
                Else
                    ' A boundary that is not a Polyline gets string 14176 with a fixed DriveQueue
                    ' index stored on it, with no vertex search.
                    FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66772))
                    ToolbarProvider.ReduceProject(data, OutlineProvider.ReduceProject(14176))
                    FormOptions.ReduceProject(codes, DriveQueue.ReduceProject(66776))
                    ToolbarProvider.ReduceProject(data, CObj(DriveQueue.ReduceProject(66780)))
                    DomainSerializer.OrderBookmark(StubQueue.ReduceProject(ent), codes, data)
                End If
                RegistryAttribute.ReduceProject(tr)
            End Using
        Next
        tables = sorted
        result = sorted
        Return result
    End Function

    ''' <summary>
    ''' Calls acm and then the three-argument ReduceProject(vertex, points, flag) for each vertex of
    ''' table in order; points is ByRef, so a list replaced by any of those calls reaches the
    ''' caller.
    ''' </summary>
    Public Sub ReduceProject(ByVal table As StubTable, ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        Dim i As Integer
        Dim vertex As AssemblyScope
        For i = DriveQueue.ReduceProject(66788) To MenuItemResolver.ReduceProject(table.ReduceProject()) - DriveQueue.ReduceProject(66792) Step DriveQueue.ReduceProject(66796)
            acm()
            vertex = table.ReduceProject(i)
            ReduceProject(vertex, points, flag)
        Next
    End Sub

    ''' <summary>
    ''' Forwards to the two-argument OrderBookmark with the same ByRef list; the main run reaches it
    ''' when token.zh or token.zg is True.
    ''' </summary>
    Public Sub ReduceProject(ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        OrderBookmark(points, flag)
    End Sub

    ''' <summary>
    ''' Walks tables and their children recursively and returns the smallest number among vertices
    ''' matched in points, with minimum ByRef so every level updates the same value. A vertex counts
    ''' only when it is found in points and its au is not Nothing; in text mode it must also pass
    ''' the value and DeviceLoader tests, and in numeric mode its aq must equal level and its
    ''' FormInvoker.abh value must exceed the DriveQueue.aaa threshold.
    ''' </summary>
    Private Function FindMinimumNumber(ByVal tables As List(Of StubTable), ByVal points As List(Of AssemblyScope), ByVal byText As Boolean, ByVal level As Integer, ByRef minimum As Integer) As Integer
        For Each table As StubTable In tables
            For Each vertex As AssemblyScope In table.ReduceProject()
                Dim index As Integer
                Dim value As Double
                Dim number As Integer
                Dim point As AssemblyScope
                index = CInt(fe.OrderBookmark(points, vertex))
                If index <> DriveQueue.ReduceProject(67016) Then
                    ' Once minimum holds the DriveQueue stop value the function returns at once,
                    ' and because minimum is ByRef every later vertex at every level returns the
                    ' same way.
                    If minimum = DriveQueue.ReduceProject(67020) Then
                        Return minimum
                    End If
                    point = ImageService.ReduceProject(points, index)
                    If point.au Is Nothing Then
                        Continue For
                    End If
                    value = fe.ReduceProject(point.au)
                    number = DriveQueue.ReduceProject(67024)
                    If byText Then
                        If value = DriveQueue.aaa(67028) And (If(DeviceLoader.ReduceProject(point.au, OutlineProvider.ReduceProject(13351), DriveQueue.ReduceProject(67036) <> 0) = DriveQueue.ReduceProject(67040), 1, 0) = DriveQueue.ReduceProject(67044)) Then
                            number = FormInvoker.ReduceProject(point.au)
                        End If
                    ElseIf FormInvoker.abh(point.au) > DriveQueue.aaa(67048) And point.aq = level Then
                        number = CInt(StubOptions.ReduceProject(FormInvoker.abh(point.au)))
                    End If
                    ' minimum takes number when minimum is larger or below the DriveQueue floor
                    ' and the 1/0 test on number also passes; for example, with minimum 7 and
                    ' number 4 the first part holds, since 7 > 4.
                    If (minimum > number Or minimum < DriveQueue.ReduceProject(67056)) And (If(number = DriveQueue.ReduceProject(67060), 1, 0) = DriveQueue.ReduceProject(67064)) Then
                        minimum = number
                    End If
                End If
            Next
            If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(67068) Then
                Dim childMinimum As Integer = DriveQueue.ReduceProject(67072)
                ' The child call updates minimum in place through ByRef, and its return value is
                ' then compared once more by the same rule.
                childMinimum = FindMinimumNumber(table.Children, points, byText, level, minimum)
                If (minimum > childMinimum Or minimum < DriveQueue.ReduceProject(67076)) And (If(childMinimum = DriveQueue.ReduceProject(67080), 1, 0) = DriveQueue.ReduceProject(67084)) Then
                    minimum = childMinimum
                End If
            End If
        Next
        Return minimum
    End Function

    ''' <summary>
    ''' Numbers the vertices of each table against points and recurses into children. A vertex
    ''' already in points may be renumbered when fs is True and fixes the table's first and last
    ''' recorded numbers; a vertex not in points gets a number and a property dictionary and is
    ''' appended. With fs True, item lists tied to a new vertex are numbered first. number and
    ''' textNumber are ByRef and carry on across tables and into children.
    ''' </summary>
    Public Sub ReduceProject(ByRef tables As List(Of StubTable), ByVal prefix As String, ByRef counter As Integer, ByVal message As String, ByVal total As Long, ByRef stage As Long, ByRef points As List(Of AssemblyScope), ByVal token As SolutionToken, Optional ByRef number As Integer = -1, Optional ByRef textNumber As Integer = -1)
        Dim allItems As List(Of MenuItemSerializer) = Nothing, tableItems As List(Of MenuItemSerializer) = Nothing
        Dim emptyId As ObjectId
        Dim groupName As String
        Dim i As Integer, j As Integer, level As Integer, currentLevel As Integer
        Dim flag As Boolean
        Dim table As StubTable = New StubTable()
        Dim vertex As AssemblyScope
        Dim layerName As String
        Dim startNumber As Integer, lastTextNumber As Integer, firstNumber As Integer
        Dim changed As Boolean
        Dim index As Integer
        Dim isNew As Boolean
        Dim existing As AssemblyScope
        Dim vertexItems As List(Of MenuItemSerializer)
        Dim m As Integer
        Dim menuItem As MenuItemSerializer
        Dim itemPoint As AssemblyScope
        Dim itemIndex As Integer
        Dim itemExisting As AssemblyScope
        Dim itemProps As Dictionary(Of String, Object)
        Dim found As AssemblyScope
        Dim foundProps As Dictionary(Of String, Object)
        Dim updated As AssemblyScope
        Dim newProps As Dictionary(Of String, Object)
        Dim temp As Integer
        Dim parts As String()
        Dim configured As Boolean
        Dim children As List(Of StubTable)
        Dim args As Object() = New Object(DriveQueue.ReduceProject(67088) - 1) {}
        args(DriveQueue.ReduceProject(67092)) = DriveQueue.ReduceProject(67096)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        flag = DriveQueue.ReduceProject(67100) <> 0
        ImageAttribute.ReduceProject(groupName)
        args = New Object(DriveQueue.ReduceProject(67104) - 1) {}
        args(DriveQueue.ReduceProject(67108)) = DriveQueue.ReduceProject(67112)
        ' level starts from a looked-up value through ProjectManager; three TypeParcel matches and
        ' a set token.chkAllWithoutN overwrite it in turn, so the last that applies wins.
        level = ProjectManager.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67116) Then
            level = DriveQueue.ReduceProject(67120)
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67124) Then
            level = DriveQueue.ReduceProject(67128)
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67132) Then
            level = DriveQueue.ReduceProject(67136)
        End If
        If EditorConverter.ReduceProject(token.chkAllWithoutN) And RegistryDictionary.ReduceProject(token.chkAllWithoutN) Then
            level = DriveQueue.ReduceProject(67140)
        End If
        args = New Object(DriveQueue.ReduceProject(67144) - 1) {}
        args(DriveQueue.ReduceProject(67148)) = DriveQueue.ReduceProject(67152)
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        DeploymentCollection.ReduceProject(layerName)
        PcitureCollection.ReduceProject(DriveQueue.ReduceProject(67156) <> 0)
        startNumber = DriveQueue.ReduceProject(67160)
        ' If token.txtNumbers cannot be converted, startNumber keeps the value set just
        ' above.
        Try
            startNumber = MenuItemSettings.ReduceProject(ReferenceHelper.ReduceProject(token.txtNumbers))
        Catch ex As Exception
        End Try
        ' With fs True, allItems is built once through RegistryFactory.ReduceProject() and
        ' currentLevel is fixed from DriveQueue; otherwise currentLevel follows level.
        If fs Then
            allItems = RegistryFactory.ReduceProject()
            currentLevel = DriveQueue.ReduceProject(67164)
        Else
            currentLevel = level
        End If
        ' textNumber is searched only when it still equals the DriveQueue start: FindMinimumNumber
        ' runs in text mode with temp as the running minimum, and when it returns the DriveQueue
        ' marker, PaneDictionary over fe.ReduceProject(points) gives the start instead.
        If textNumber = DriveQueue.ReduceProject(67168) Then
            temp = DriveQueue.ReduceProject(67176)
            textNumber = FindMinimumNumber(tables, points, DriveQueue.ReduceProject(67172) <> 0, level, temp)
            If textNumber = DriveQueue.ReduceProject(67180) Then
                textNumber = PaneDictionary.ReduceProject(fe.ReduceProject(points))
            End If
        End If
        ' When token.txtNumbers passes EditorConverter and its text passes the DeviceLoader test
        ' against the empty string, an unset number takes startNumber; otherwise an unset number
        ' is searched in numeric mode at currentLevel, falling back to fe.ReduceProject with
        ' currentLevel and flag.
        If EditorConverter.ReduceProject(token.txtNumbers) And (If(DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(token.txtNumbers), "", DriveQueue.ReduceProject(67184) <> 0) = DriveQueue.ReduceProject(67188), 1, 0) = DriveQueue.ReduceProject(67192)) Then
            If number = DriveQueue.ReduceProject(67196) Then
                number = startNumber
            End If
        ElseIf number = DriveQueue.ReduceProject(67200) Then
            temp = DriveQueue.ReduceProject(67208)
            number = FindMinimumNumber(tables, points, DriveQueue.ReduceProject(67204) <> 0, currentLevel, temp)
            If number = DriveQueue.ReduceProject(67212) Then
                number = PaneDictionary.ReduceProject(fe.ReduceProject(points, currentLevel, flag, DriveQueue.ReduceProject(67216), DriveQueue.ReduceProject(67220) <> 0))
            End If
        End If
        For i = DriveQueue.ReduceProject(67224) To AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(67228) Step DriveQueue.ReduceProject(67628)
            table = ConfigScope.ReduceProject(tables, i)
            If fs Then
                tableItems = RegistryFactory.ReduceProject(allItems, table)
            End If
            ' Each table starts its first and last recorded numbers from DriveQueue values, so
            ' table.cg records only what its own vertices give; children record theirs on their
            ' own tables.
            changed = DriveQueue.ReduceProject(67232) <> 0
            firstNumber = DriveQueue.ReduceProject(67236)
            lastTextNumber = DriveQueue.ReduceProject(67240)
            For j = DriveQueue.ReduceProject(67244) To MenuItemResolver.ReduceProject(table.ReduceProject()) - DriveQueue.ReduceProject(67248) Step DriveQueue.ReduceProject(67596)
                acm()
                vertex = table.ReduceProject(j)
                ' This first lookup decides only whether the vertex counts as new for the item
                ' pass; the vertex is looked up again after that pass.
                index = CInt(fe.OrderBookmark(points, vertex))
                LineLoader.ReduceProject(message, DriveQueue.ReduceProject(67252), total, stage)
                If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(67256) <> 0), DriveQueue.ReduceProject(67260) <> 0) Then
                    Return
                End If
                stage = stage + DriveQueue.ReduceProject(67264)
                If fs Then
                    ' Masking with &HFF means only the low eight bits of the DriveQueue value
                    ' decide the flag; isNew takes a second such value when the matched point
                    ' already has az set.
                    isNew = (DriveQueue.ReduceProject(67268) And &HFF) <> 0
                    If index <> DriveQueue.ReduceProject(67272) Then
                        existing = ImageService.ReduceProject(points, index)
                        If existing.az Then
                            isNew = (DriveQueue.ReduceProject(67276) And &HFF) <> 0
                        End If
                    End If
                    ' For a new vertex, each MenuItemSerializer that RegistryFactory ties to it in
                    ' tableItems is walked and each of its vertices is numbered: a point already
                    ' in points is renumbered in place unless its az is set, and a point not yet
                    ' there is appended with a new number and its own dictionary.
                    If isNew Then
                        vertexItems = RegistryFactory.ReduceProject(tableItems, vertex)
                        For m = DriveQueue.ReduceProject(67280) To MenuSettings.ReduceProject(vertexItems) - DriveQueue.ReduceProject(67284) Step DriveQueue.ReduceProject(67360)
                            menuItem = AddinStack.ReduceProject(vertexItems, m)
                            For itemVertex As Integer = DriveQueue.ReduceProject(67288) To MenuItemResolver.ReduceProject(menuItem.lockInitialized) - DriveQueue.ReduceProject(67292) Step DriveQueue.ReduceProject(67356)
                                itemPoint = ImageService.ReduceProject(menuItem.lockInitialized, itemVertex)
                                itemIndex = CInt(fe.OrderBookmark(points, itemPoint))
                                If itemIndex <> DriveQueue.ReduceProject(67296) Then
                                    itemExisting = ImageService.ReduceProject(points, itemIndex)
                                    If itemExisting.az Then
                                        Continue For
                                    End If
                                    ' The fe.ReduceProject test on itemExisting.au against
                                    ' DriveQueue.aaa chooses a text number (string 7747 joined
                                    ' with textNumber) or a plain number; the counter used steps
                                    ' by its DriveQueue value either way.
                                    If fe.ReduceProject(itemExisting.au) = DriveQueue.aaa(67300) Then
                                        If FormInvoker.ReduceProject(points, CLng(textNumber)) Then
                                            RegistryFactory.ReduceProject(points, level, textNumber)
                                        End If
                                        itemExisting.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), PluginSerializer.ReduceProject(textNumber))
                                        textNumber = textNumber + DriveQueue.ReduceProject(67308)
                                    Else
                                        ' FormInvoker tests the number against points at this
                                        ' level first, and when it passes,
                                        ' RegistryFactory.OrderBookmark is called with the same
                                        ' number and level before the number is given out; most
                                        ' numbers in this routine go through such a test-and-call
                                        ' pair.
                                        If FormInvoker.ReduceProject(points, CLng(number), currentLevel) Then
                                            RegistryFactory.OrderBookmark(points, CLng(number), currentLevel)
                                        End If
                                        itemExisting.au = PluginSerializer.ReduceProject(number)
                                        number = number + DriveQueue.ReduceProject(67312)
                                    End If
                                    itemExisting.ay = DriveQueue.ReduceProject(67316) <> 0
                                    itemExisting.az = DriveQueue.ReduceProject(67320) <> 0
                                    ResourceStream.ReduceProject(points, itemIndex, itemExisting)
                                Else
                                    If FormInvoker.ReduceProject(points, CLng(number), currentLevel) Then
                                        RegistryFactory.OrderBookmark(points, CLng(number), currentLevel)
                                    End If
                                    ' A point not yet in points gets number, a level from temp
                                    ' through MenuScope, its ay and az flags and a new dictionary
                                    ' holding layerName, string 10510, a DriveQueue value, a
                                    ' looked-up name and prefix, and is then appended to points.
                                    itemProps = FormLayout.ReduceProject()
                                    itemPoint.au = PluginSerializer.ReduceProject(number)
                                    temp = DriveQueue.ReduceProject(67324)
                                    itemPoint.aq = MenuScope.ReduceProject(PluginSerializer.ReduceProject(temp))
                                    LineType.ReduceProject(itemProps, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(10510))
                                    itemPoint.ay = DriveQueue.ReduceProject(67328) <> 0
                                    itemPoint.az = DriveQueue.ReduceProject(67332) <> 0
                                    LineType.ReduceProject(itemProps, OutlineProvider.ReduceProject(13725), layerName)
                                    LineType.ReduceProject(itemProps, OutlineProvider.ReduceProject(13744), CObj(DriveQueue.ReduceProject(67336)))
                                    args = New Object(DriveQueue.ReduceProject(67340) - 1) {}
                                    args(DriveQueue.ReduceProject(67344)) = DriveQueue.ReduceProject(67348)
                                    LineType.ReduceProject(itemProps, OutlineProvider.ReduceProject(13763), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)))
                                    LineType.ReduceProject(itemProps, OutlineProvider.ReduceProject(13795), prefix)
                                    itemPoint.ax = itemProps
                                    DatabaseManager.ReduceProject(points, itemPoint)
                                    number = number + DriveQueue.ReduceProject(67352)
                                End If
                            Next
                        Next
                    End If
                End If
                ' The vertex is looked up again because the item pass above may have appended
                ' entries to points.
                index = CInt(fe.OrderBookmark(points, vertex))
                If index <> DriveQueue.ReduceProject(67364) Then
                    found = ImageService.ReduceProject(points, index)
                    ' table.cg is filled only while it passes the DeviceLoader test against the
                    ' empty string: from five dictionary entries joined through ComponentScope
                    ' when found.ar is Nothing, otherwise from layerName, string 5794 and the text
                    ' PcitureCollection gives for the ar id.
                    If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67368) <> 0) = DriveQueue.ReduceProject(67372) Then
                        If found.ar Is Nothing Then
                            foundProps = DirectCast(found.ax, Dictionary(Of String, Object))
                            parts = New String(DriveQueue.ReduceProject(67376) - 1) {}
                            parts(DriveQueue.ReduceProject(67380)) = ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(foundProps, OutlineProvider.ReduceProject(13725)))
                            parts(DriveQueue.ReduceProject(67384)) = OutlineProvider.ReduceProject(5794)
                            parts(DriveQueue.ReduceProject(67388)) = ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(foundProps, OutlineProvider.ReduceProject(13744)))
                            parts(DriveQueue.ReduceProject(67392)) = OutlineProvider.ReduceProject(5794)
                            parts(DriveQueue.ReduceProject(67396)) = ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(foundProps, OutlineProvider.ReduceProject(13763)))
                            parts(DriveQueue.ReduceProject(67400)) = OutlineProvider.ReduceProject(5794)
                            parts(DriveQueue.ReduceProject(67404)) = ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(foundProps, OutlineProvider.ReduceProject(13786)))
                            parts(DriveQueue.ReduceProject(67408)) = OutlineProvider.ReduceProject(5794)
                            parts(DriveQueue.ReduceProject(67412)) = ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(foundProps, OutlineProvider.ReduceProject(13795)))
                            table.cg = ComponentScope.ReduceProject(parts)
                        Else
                            table.cg = NetworkContext.ReduceProject(layerName, OutlineProvider.ReduceProject(5794), PcitureCollection.ReduceProject(CType(found.ar, ObjectId)))
                        End If
                    End If
                    ' firstNumber takes the first matched number whose FormInvoker.abh test passes
                    ' and lastTextNumber the first value from fe.aaq, each only while it still
                    ' holds its DriveQueue start.
                    If firstNumber = DriveQueue.ReduceProject(67416) And (If(FormInvoker.abh(found.au) = DriveQueue.aaa(67420), 1, 0) = DriveQueue.ReduceProject(67428)) Then
                        firstNumber = MenuItemSettings.ReduceProject(found.au)
                    End If
                    If lastTextNumber = DriveQueue.ReduceProject(67432) And FormInvoker.abh(found.au) = DriveQueue.aaa(67436) Then
                        lastTextNumber = fe.aaq(found.au)
                    End If
                    ' With fs True a matched point is renumbered unless az is set: a point passing
                    ' the FormInvoker.abh test gets the next textNumber, and otherwise it gets the
                    ' next number at level when both 1/0 level tests pass; either way ay and az
                    ' are set and the point is written back at index.
                    If fs Then
                        updated = ImageService.ReduceProject(points, index)
                        If updated.az Then
                            Continue For
                        End If
                        If FormInvoker.abh(updated.au) = DriveQueue.aaa(67444) Then
                            If FormInvoker.ReduceProject(points, CLng(textNumber)) Then
                                RegistryFactory.ReduceProject(points, level, textNumber)
                            End If
                            updated.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), PluginSerializer.ReduceProject(textNumber))
                            textNumber = textNumber + DriveQueue.ReduceProject(67452)
                            updated.az = DriveQueue.ReduceProject(67456) <> 0
                            updated.ay = DriveQueue.ReduceProject(67460) <> 0
                            ResourceStream.ReduceProject(points, index, updated)
                        ElseIf (If(level = DriveQueue.ReduceProject(67464), 1, 0) = DriveQueue.ReduceProject(67468)) And (If(level = DriveQueue.ReduceProject(67472), 1, 0) = DriveQueue.ReduceProject(67476)) Then
                            If FormInvoker.ReduceProject(points, CLng(number), level) Then
                                RegistryFactory.OrderBookmark(points, CLng(number), level)
                            End If
                            updated.au = PluginSerializer.ReduceProject(number)
                            number = number + DriveQueue.ReduceProject(67480)
                            updated.ay = DriveQueue.ReduceProject(67484) <> 0
                            updated.az = DriveQueue.ReduceProject(67488) <> 0
                            ResourceStream.ReduceProject(points, index, updated)
                        End If
                    End If
                Else
                    ' A vertex not in points gets a text number when fs is True or a plain number
                    ' otherwise, a dictionary with layerName, the level, a looked-up name and
                    ' prefix, the ay and az flags and, while table.cg passes its test, the
                    ' descriptive text in table.cg; counter rises by one step and the vertex is
                    ' appended to points last.
                    newProps = FormLayout.ReduceProject()
                    If fs Then
                        If FormInvoker.ReduceProject(points, CLng(textNumber)) Then
                            RegistryFactory.ReduceProject(points, level, textNumber)
                        End If
                        vertex.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), PluginSerializer.ReduceProject(textNumber))
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13744), CObj(level))
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(223))
                        If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67492) <> 0) = DriveQueue.ReduceProject(67496) Then
                            table.cg = NetworkContext.ReduceProject(table.cg, layerName, OutlineProvider.ReduceProject(5794))
                            table.cg = NetworkContext.ReduceProject(table.cg, PluginSerializer.ReduceProject(level), OutlineProvider.ReduceProject(5794))
                            args = New Object(DriveQueue.ReduceProject(67500) - 1) {}
                            args(DriveQueue.ReduceProject(67504)) = DriveQueue.ReduceProject(67508)
                            table.cg = NetworkContext.ReduceProject(table.cg, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), OutlineProvider.ReduceProject(5794))
                            table.cg = TreeNodeList.ReduceProject(table.cg, OutlineProvider.ReduceProject(14440))
                            table.cg = TreeNodeList.ReduceProject(table.cg, prefix)
                        End If
                        If lastTextNumber = DriveQueue.ReduceProject(67512) Then
                            lastTextNumber = textNumber
                        End If
                        textNumber = textNumber + DriveQueue.ReduceProject(67516)
                    Else
                        If (If(currentLevel = DriveQueue.ReduceProject(67520), 1, 0) = DriveQueue.ReduceProject(67524)) And (If(currentLevel = DriveQueue.ReduceProject(67528), 1, 0) = DriveQueue.ReduceProject(67532)) Then
                            If FormInvoker.ReduceProject(points, CLng(number), currentLevel) Then
                                RegistryFactory.OrderBookmark(points, CLng(number), currentLevel)
                            End If
                        ElseIf currentLevel = DriveQueue.ReduceProject(67536) Or currentLevel = DriveQueue.ReduceProject(67540) Then
                            number = RegistryFactory.ReduceProject(points)
                        End If
                        vertex.au = PluginSerializer.ReduceProject(number)
                        vertex.aq = MenuScope.ReduceProject(PluginSerializer.ReduceProject(currentLevel))
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(10510))
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13744), CObj(currentLevel))
                        If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67544) <> 0) = DriveQueue.ReduceProject(67548) Then
                            table.cg = NetworkContext.ReduceProject(table.cg, layerName, OutlineProvider.ReduceProject(5794))
                            table.cg = NetworkContext.ReduceProject(table.cg, PluginSerializer.ReduceProject(currentLevel), OutlineProvider.ReduceProject(5794))
                            args = New Object(DriveQueue.ReduceProject(67552) - 1) {}
                            args(DriveQueue.ReduceProject(67556)) = DriveQueue.ReduceProject(67560)
                            table.cg = NetworkContext.ReduceProject(table.cg, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), OutlineProvider.ReduceProject(5794))
                            table.cg = TreeNodeList.ReduceProject(table.cg, OutlineProvider.ReduceProject(14445))
                            table.cg = TreeNodeList.ReduceProject(table.cg, prefix)
                        End If
                        If firstNumber = DriveQueue.ReduceProject(67564) Then
                            firstNumber = number
                        End If
                        number = number + DriveQueue.ReduceProject(67568)
                    End If
                    vertex.ay = DriveQueue.ReduceProject(67572) <> 0
                    vertex.az = DriveQueue.ReduceProject(67576) <> 0
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13725), layerName)
                    args = New Object(DriveQueue.ReduceProject(67580) - 1) {}
                    args(DriveQueue.ReduceProject(67584)) = DriveQueue.ReduceProject(67588)
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13763), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)))
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13795), prefix)
                    vertex.ax = newProps
                    counter = counter + DriveQueue.ReduceProject(67592)
                    DatabaseManager.ReduceProject(points, vertex)
                End If
            Next
            ' table.cg becomes its text, firstNumber and lastTextNumber joined through
            ' ComponentScope with string 5794 between them, followed by the chkAllWithoutN result
            ' as text from DriveManager.
            parts = New String(DriveQueue.ReduceProject(67600) - 1) {}
            parts(DriveQueue.ReduceProject(67604)) = table.cg
            parts(DriveQueue.ReduceProject(67608)) = OutlineProvider.ReduceProject(5794)
            parts(DriveQueue.ReduceProject(67612)) = PluginSerializer.ReduceProject(firstNumber)
            parts(DriveQueue.ReduceProject(67616)) = OutlineProvider.ReduceProject(5794)
            parts(DriveQueue.ReduceProject(67620)) = PluginSerializer.ReduceProject(lastTextNumber)
            table.cg = ComponentScope.ReduceProject(parts)
            configured = RegistryDictionary.ReduceProject(token.chkAllWithoutN) And EditorConverter.ReduceProject(token.chkAllWithoutN)
            table.cg = NetworkContext.ReduceProject(table.cg, OutlineProvider.ReduceProject(5794), DriveManager.ReduceProject(configured))
            acm()
            ' Children are numbered by this same routine with number and textNumber ByRef, so
            ' numbering carries on from where the parent stopped, and the children list is stored
            ' back on the table afterwards.
            If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(67624) Then
                children = table.Children
                ReduceProject(children, prefix, counter, message, total, stage, points, token, number, textNumber)
                table.ReduceProject(children)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Numbers the vertices of each table that are not yet in points, giving each an entity id from
    ''' PcitureCollection and adding the ids to a looked-up group once per table; vertices already
    ''' in points only feed table.cg and the first and last numbers. textNumber is a local Long and
    ''' isFirst is reset per table, so text numbering restarts for each table from PaneDictionary
    ''' over fe.ReduceProject(points).
    ''' </summary>
    Public Sub OrderBookmark(ByRef tables As List(Of StubTable), ByVal prefix As String, ByRef counter As Integer, ByVal message As String, ByVal total As Long, ByRef stage As Long, ByRef points As List(Of AssemblyScope), ByVal token As SolutionToken)
        Dim groupName As String
        Dim i As Integer, j As Integer, level As Integer
        Dim flag As Boolean
        Dim table As StubTable = New StubTable()
        Dim vertex As AssemblyScope
        Dim textNumber As Long, number As Long
        Dim layerName As String
        Dim startNumber As Integer
        Dim newIds As List(Of ObjectId)
        Dim lastNumber As Integer, firstNumber As Integer
        Dim isFirst As Boolean
        Dim index As Integer
        Dim found As AssemblyScope, existing As AssemblyScope
        Dim parts As String()
        Dim configured As Boolean
        Dim children As List(Of StubTable)
        Dim args As Object() = New Object(DriveQueue.ReduceProject(67632) - 1) {}
        args(DriveQueue.ReduceProject(67636)) = DriveQueue.ReduceProject(67640)
        groupName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        flag = DriveQueue.ReduceProject(67644) <> 0
        ImageAttribute.ReduceProject(groupName)
        args = New Object(DriveQueue.ReduceProject(67648) - 1) {}
        args(DriveQueue.ReduceProject(67652)) = DriveQueue.ReduceProject(67656)
        ' level follows the same override order as in the ten-argument overload.
        level = ProjectManager.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67660) Then
            level = DriveQueue.ReduceProject(67664)
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67668) Then
            level = DriveQueue.ReduceProject(67672)
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(67676) Then
            level = DriveQueue.ReduceProject(67680)
        End If
        If EditorConverter.ReduceProject(token.chkAllWithoutN) And RegistryDictionary.ReduceProject(token.chkAllWithoutN) Then
            level = DriveQueue.ReduceProject(67684)
        End If
        args = New Object(DriveQueue.ReduceProject(67688) - 1) {}
        args(DriveQueue.ReduceProject(67692)) = DriveQueue.ReduceProject(67696)
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fp, args, Nothing))
        DeploymentCollection.ReduceProject(layerName)
        PcitureCollection.ReduceProject(DriveQueue.ReduceProject(67700) <> 0)
        startNumber = DriveQueue.ReduceProject(67704)
        ' startNumber matters only when token.txtNumbers holds a value, where it is the start
        ' handed to fe.ReduceProject and is then stepped per vertex.
        Try
            startNumber = MenuItemSettings.ReduceProject(ReferenceHelper.ReduceProject(token.txtNumbers))
        Catch ex As Exception
        End Try
        Dim emptyId As ObjectId
        For i = DriveQueue.ReduceProject(67708) To AssemblyCollection.ReduceProject(tables) - DriveQueue.ReduceProject(67712) Step DriveQueue.ReduceProject(67944)
            newIds = FileSite.ReduceProject()
            table = ConfigScope.ReduceProject(tables, i)
            ' isFirst is set per table from the low eight bits of a DriveQueue value and changed
            ' by another such value after the first text-numbered vertex.
            isFirst = (DriveQueue.ReduceProject(67716) And &HFF) <> 0
            firstNumber = DriveQueue.ReduceProject(67720)
            lastNumber = DriveQueue.ReduceProject(67724)
            For j = DriveQueue.ReduceProject(67728) To MenuItemResolver.ReduceProject(table.ReduceProject()) - DriveQueue.ReduceProject(67732) Step DriveQueue.ReduceProject(67912)
                acm()
                vertex = table.ReduceProject(j)
                index = CInt(fe.OrderBookmark(points, vertex))
                LineLoader.ReduceProject(message, DriveQueue.ReduceProject(67736), total, stage)
                If DockingPaneLayout.ReduceProject(LineLoader.fz, CObj(DriveQueue.ReduceProject(67740) <> 0), DriveQueue.ReduceProject(67744) <> 0) Then
                    Return
                End If
                stage = stage + DriveQueue.ReduceProject(67748)
                ' A vertex already in points adds nothing to points; while table.cg passes the
                ' DeviceLoader test, it is set from layerName, string 5794 and the text
                ' PcitureCollection gives for the found point's ar id.
                If index <> DriveQueue.ReduceProject(67752) Then
                    If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67756) <> 0) = DriveQueue.ReduceProject(67760) Then
                        found = ImageService.ReduceProject(points, index)
                        table.cg = NetworkContext.ReduceProject(layerName, OutlineProvider.ReduceProject(5794), PcitureCollection.ReduceProject(CType(found.ar, ObjectId)))
                    End If
                    ' The first and the last number are each taken only while that one still holds
                    ' its start value.
                    If firstNumber = DriveQueue.ReduceProject(67764) Or lastNumber = DriveQueue.ReduceProject(67768) Then
                        existing = ImageService.ReduceProject(points, index)
                        If firstNumber = DriveQueue.ReduceProject(67772) And (If(FormInvoker.abh(existing.au) = DriveQueue.aaa(67776), 1, 0) = DriveQueue.ReduceProject(67784)) Then
                            firstNumber = MenuItemSettings.ReduceProject(existing.au)
                        End If
                        If lastNumber = DriveQueue.ReduceProject(67788) And FormInvoker.abh(existing.au) = DriveQueue.aaa(67792) Then
                            lastNumber = fe.aaq(existing.au)
                        End If
                    End If
                Else
                    If fs Then
                        If isFirst Then
                            textNumber = PaneDictionary.ReduceProject(fe.ReduceProject(points))
                            isFirst = (DriveQueue.ReduceProject(67800) And &HFF) <> 0
                        Else
                            ' Later text numbers step by a DriveQueue value, and when
                            ' fe.ReduceProject(points, textNumber) passes,
                            ' PcitureCollection.ReduceProject(points, textNumber) is called before
                            ' the number is used.
                            textNumber = textNumber + DriveQueue.ReduceProject(67804)
                            If fe.ReduceProject(points, textNumber) Then
                                PcitureCollection.ReduceProject(points, textNumber)
                            End If
                        End If
                        args = New Object(DriveQueue.ReduceProject(67808) - 1) {}
                        args(DriveQueue.ReduceProject(67812)) = DriveQueue.ReduceProject(67816)
                        ' PcitureCollection receives the vertex, layerName, level, the text
                        ' number, both coordinates as text, a looked-up name, string 223, prefix
                        ' and level as text; the id it returns is kept in vertex.ar and in newIds.
                        vertex.ar = PcitureCollection.ReduceProject(vertex, layerName, level, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), FunctionFactory.ReduceProject(textNumber)), BitmapProvider.ReduceProject(vertex.lockInitialized), BitmapProvider.ReduceProject(vertex.windowCollection), "", "", ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), "", "", OutlineProvider.ReduceProject(223), prefix, PluginSerializer.ReduceProject(level), "", "", "")
                        If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67820) <> 0) = DriveQueue.ReduceProject(67824) Then
                            table.cg = NetworkContext.ReduceProject(table.cg, layerName, OutlineProvider.ReduceProject(5794))
                            table.cg = NetworkContext.ReduceProject(table.cg, PluginSerializer.ReduceProject(level), OutlineProvider.ReduceProject(5794))
                            args = New Object(DriveQueue.ReduceProject(67828) - 1) {}
                            args(DriveQueue.ReduceProject(67832)) = DriveQueue.ReduceProject(67836)
                            table.cg = NetworkContext.ReduceProject(table.cg, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), OutlineProvider.ReduceProject(5794))
                            table.cg = TreeNodeList.ReduceProject(table.cg, OutlineProvider.ReduceProject(14440))
                            table.cg = TreeNodeList.ReduceProject(table.cg, prefix)
                        End If
                        ' lastNumber takes the first textNumber of the table while it still holds
                        ' its DriveQueue start; firstNumber is left to plain-numbered vertices and
                        ' matches.
                        If lastNumber = DriveQueue.ReduceProject(67840) Then
                            lastNumber = CInt(textNumber)
                        End If
                        vertex.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), FunctionFactory.ReduceProject(textNumber))
                        ToolbarSerializer.ReduceProject(newIds, CType(vertex.ar, ObjectId))
                        counter = counter + DriveQueue.ReduceProject(67844)
                    Else
                        If EditorConverter.ReduceProject(token.txtNumbers) And (If(DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(token.txtNumbers), "", DriveQueue.ReduceProject(67848) <> 0) = DriveQueue.ReduceProject(67852), 1, 0) = DriveQueue.ReduceProject(67856)) Then
                            ' When token.txtNumbers holds a start value, the number
                            ' comes from fe.ReduceProject with startNumber, which then
                            ' advances by the DriveQueue step for the next vertex.
                            number = PaneDictionary.ReduceProject(fe.ReduceProject(points, level, flag, startNumber, RegistryDictionary.ReduceProject(token.chkNumberChange)))
                            startNumber = startNumber + DriveQueue.ReduceProject(67860)
                        Else
                            ' Without a start value fe.ReduceProject gets a fixed DriveQueue start
                            ' and flag, and each new vertex is appended to points at the end of
                            ' its pass, before the next call reads points.
                            number = PaneDictionary.ReduceProject(fe.ReduceProject(points, level, flag, DriveQueue.ReduceProject(67864), DriveQueue.ReduceProject(67868) <> 0))
                        End If
                        args = New Object(DriveQueue.ReduceProject(67872) - 1) {}
                        args(DriveQueue.ReduceProject(67876)) = DriveQueue.ReduceProject(67880)
                        ' Unlike the text branch, this call passes string 10510 and, as the last
                        ' argument, vertex.aw through ConfigTable.OrderBookmark.
                        vertex.ar = PcitureCollection.ReduceProject(vertex, layerName, level, FunctionFactory.ReduceProject(number), BitmapProvider.ReduceProject(vertex.lockInitialized), BitmapProvider.ReduceProject(vertex.windowCollection), "", "", ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), "", "", OutlineProvider.ReduceProject(10510), prefix, PluginSerializer.ReduceProject(level), "", "", ConfigTable.OrderBookmark(vertex.aw))
                        vertex.au = FunctionFactory.ReduceProject(number)
                        If DeviceLoader.ReduceProject(table.cg, "", DriveQueue.ReduceProject(67884) <> 0) = DriveQueue.ReduceProject(67888) Then
                            table.cg = NetworkContext.ReduceProject(table.cg, layerName, OutlineProvider.ReduceProject(5794))
                            table.cg = NetworkContext.ReduceProject(table.cg, PluginSerializer.ReduceProject(level), OutlineProvider.ReduceProject(5794))
                            args = New Object(DriveQueue.ReduceProject(67892) - 1) {}
                            args(DriveQueue.ReduceProject(67896)) = DriveQueue.ReduceProject(67900)
                            table.cg = NetworkContext.ReduceProject(table.cg, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(fp, args, Nothing)), OutlineProvider.ReduceProject(5794))
                            table.cg = TreeNodeList.ReduceProject(table.cg, OutlineProvider.ReduceProject(14445))
                            table.cg = TreeNodeList.ReduceProject(table.cg, prefix)
                        End If
                        ' firstNumber keeps the first plain number given out in the table, while
                        ' it still holds its DriveQueue start.
                        If firstNumber = DriveQueue.ReduceProject(67904) Then
                            firstNumber = CInt(number)
                        End If
                        vertex.aq = MenuScope.ReduceProject(PluginSerializer.ReduceProject(level))
                        ToolbarSerializer.ReduceProject(newIds, CType(vertex.ar, ObjectId))
                        counter = counter + DriveQueue.ReduceProject(67908)
                    End If
                    ' Every new vertex, text or plain, is appended to points here, so later
                    ' lookups in this run search a list that holds it.
                    DatabaseManager.ReduceProject(points, vertex)
                End If
            Next
            parts = New String(DriveQueue.ReduceProject(67916) - 1) {}
            parts(DriveQueue.ReduceProject(67920)) = table.cg
            parts(DriveQueue.ReduceProject(67924)) = OutlineProvider.ReduceProject(5794)
            parts(DriveQueue.ReduceProject(67928)) = PluginSerializer.ReduceProject(firstNumber)
            parts(DriveQueue.ReduceProject(67932)) = OutlineProvider.ReduceProject(5794)
            parts(DriveQueue.ReduceProject(67936)) = PluginSerializer.ReduceProject(lastNumber)
            table.cg = ComponentScope.ReduceProject(parts)
            configured = RegistryDictionary.ReduceProject(token.chkAllWithoutN) And EditorConverter.ReduceProject(token.chkAllWithoutN)
            table.cg = NetworkContext.ReduceProject(table.cg, OutlineProvider.ReduceProject(5794), DriveManager.ReduceProject(configured))
            acm()
            ' Each table's new ids are added to the group before its children are handled, and
            ' newIds is replaced for the next table.
            ImageAttribute.ReduceProject(groupName, newIds, emptyId)
            ' counter and stage are ByRef, so children continue the same counts, while the numbers
            ' restart in the child call because they are locals there.
            If AssemblyCollection.ReduceProject(table.ReduceProject()) > DriveQueue.ReduceProject(67940) Then
                children = table.Children
                OrderBookmark(children, prefix, counter, message, total, stage, points, token)
                table.ReduceProject(children)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Holds eight integer constants under the same names as the module's constants but with partly
    ''' different values, so OptionsList.urlInstance is 5 while the unqualified urlInstance in the
    ''' module is 6; code must name OptionsList to get these values.
    ''' </summary>
    Public Class OptionsList
        Public Const lockInitialized As Integer = 0
        Public Const logSet As Integer = 1
        Public Const windowCollection As Integer = 2
        Public Const outputID As Integer = 3
        Public Const urlInstance As Integer = 5
        Public Const optionsInstance As Integer = 6
        Public Const wrapperSet As Integer = 7
        Public Const urlID As Integer = 4
    End Class
End Module
