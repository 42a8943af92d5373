Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices

Partial Module AssemblySet

    ''' <summary>
    ''' Holds a second set of integer constants that reuse the module-level names with different
    ''' numbers: ProjectEventArgs.lockSet is 5 while the unqualified lockSet inside the module is 6,
    ''' and ProjectEventArgs.propStore is 4 against the module's 0. Code inside the module gets the
    ''' module values unless it qualifies the name, so renumbering either set affects only the code
    ''' that uses that scope.
    ''' </summary>
    Public Class ProjectEventArgs
        Public Const pathHeader As Integer = 0
        Public Const uriLength As Integer = 1
        Public Const messageEnabled As Integer = 2
        Public Const line As Integer = 3
        Public Const propStore As Integer = 4
        Public Const lockSet As Integer = 5
        Public Const urlID As Integer = 6
        Public Const nodeHandle As Integer = 7
    End Class

    ''' <summary>
    ''' Private, unlike its neighbours, so code outside the module reaches pathHeader only through
    ''' ProjectEventArgs, where it is 0; inside the module the unqualified name means 14. Member
    ''' accesses such as item.pathHeader or QueueManager.pathHeader are fields of other types and do
    ''' not resolve to either constant.
    ''' </summary>
    Private Const pathHeader As Integer = 14
    Public Const uriLength As Integer = 1
    Public Const messageEnabled As Integer = 2
    Public Const line As Integer = 3
    Public Const lockSet As Integer = 6
    Public Const urlID As Integer = 0
    Public Const nodeHandle As Integer = 5

    ''' <summary>
    ''' Helper object used by almost every routine here for point and set work.
    ''' deployLoader.SearchServer(points, pt) yields an index into the point list, and every caller
    ''' in this module compares that index with a ConditionFactory value before using it, so that
    ''' value marks a point that has no record. The object is created once, in the module
    ''' constructor.
    ''' </summary>
    Public deployLoader As DeploymentLoader

    Public mLeHandle As AssemblyTable

    Public mLeSym As ControlService

    Public mLeMng As NodeProvider

    Public iconMng As IconCollection

    Public extMng As ComponentCollection

    Public Const propStore As Integer = 0

    Public msgDebug As Boolean

    Public txtSms As String

    Public nodeDefault As String

    Public eDelTime As DateTime

    Public cancelCache As Integer

    Public uploadOnline As Boolean

    ''' <summary>
    ''' Source of the layer, group and key names used across the module. Each read builds an Object
    ''' array sized by ConditionFactory, fills the slot ConditionFactory names, and passes it with
    ''' propSyncSet to ReferenceOptions; the result becomes a String through Emulator or
    ''' DiskCollection.SearchServer, or a number through VectorToken. The constructor creates it as
    ''' an Object array whose elements start as Nothing, so what ReferenceOptions returns for it
    ''' decides every name read below.
    ''' </summary>
    Public propSyncSet As Object

    ''' <summary>
    ''' Chooses the start-vertex rule in the ordering function for closed polylines: it is compared
    ''' there with four ConditionFactory values, and no rule runs when none of them match. Nothing
    ''' in this module assigns it.
    ''' </summary>
    Public userDataID As Integer

    Public nodeProblem As String

    ''' <summary>
    ''' Written by the parameterless PublishConnection from deployLoader.aag() and passed to
    ''' deployLoader when the ordering function builds its ordered list, so PublishConnection has to
    ''' run before that step for the ordering to see anything but the Integer default.
    ''' </summary>
    Public syncObjectSet As Integer

    Friend emViscert As ObjectId

    ''' <summary>
    ''' Reset and then possibly set again by the main routine from the mode in opts, and read by
    ''' both numbering routines to choose between tag numbering and plain numbering. Since it is a
    ''' module field, calling a numbering routine outside a run uses whatever the last run left in
    ''' it.
    ''' </summary>
    Public isPW As Boolean

    Public coll As List(Of ObjectId)

    Public Const nameToken As Integer = -100

    ''' <summary>
    ''' These Declare entries share the names NavigateCondition, SearchServer and HideTreeNode with
    ''' the module's own methods, so they join the same overload sets and each call binds by its
    ''' argument list. SearchServer(groupName, layerName) with two Strings reaches the Private Sub
    ''' further down rather than the UpdateWindow entry that takes one Long, and a HideTreeNode call
    ''' with no argument would reach the GetSystemDefaultLCID entry instead of the String function.
    ''' </summary>
    Private Declare Function NavigateCondition Lib "kernel32" Alias "GetUserDefaultLCID" () As Long

    Private Declare Function NavigateCondition Lib "kernel32" Alias "GetLocaleInfoA" (ByVal p0 As Long, ByVal p1 As Long, ByRef p2 As String, ByVal p3 As Long) As Long

    Private Declare Function SearchServer Lib "KERNEL32" Alias "GetThreadLocale" () As Long

    Public Declare Function NavigateCondition Lib "user32" Alias "SetFocus" (ByVal p0 As IntPtr) As IntPtr

    Private Declare Function ShowOpen Lib "RumbFunc" () As String

    Private Declare Function HideTreeNode Lib "KERNEL32" Alias "GetSystemDefaultLCID" () As Long

    Private Declare Function SearchServer Lib "user32" Alias "UpdateWindow" (ByVal p0 As Long) As Long

    ''' <summary>
    ''' Module constructor: it runs once, before the first use of any member of the module, so every
    ''' routine can rely on deployLoader and propSyncSet existing. The other settings here come from
    ''' ConditionFactory values, and coll is filled through MenuItemOptions.
    ''' </summary>
    Sub New()
        deployLoader = New DeploymentLoader()
        mLeHandle = New AssemblyTable()
        mLeSym = New ControlService()
        mLeMng = New NodeProvider()
        iconMng = New IconCollection()
        extMng = New ComponentCollection()
        msgDebug = ConditionFactory.NavigateCondition(63636) <> 0
        txtSms = ""
        nodeDefault = ""
        DirectoryList.NavigateCondition(eDelTime, ConditionFactory.NavigateCondition(63640), ConditionFactory.NavigateCondition(63644), ConditionFactory.NavigateCondition(63648))
        cancelCache = ConditionFactory.NavigateCondition(63652)
        uploadOnline = ConditionFactory.NavigateCondition(63656) <> 0
        ' New Object(n - 1) {} has n elements with indices 0 to n - 1, where n is the
        ' ConditionFactory value; the same form sizes every args array in this module, so the slot
        ' index filled right after each allocation must stay below that count.
        propSyncSet = New Object(ConditionFactory.NavigateCondition(63660) - 1) {}
        coll = MenuItemOptions.NavigateCondition()
    End Sub

    ''' <summary>
    ''' Runs six group-to-layer passes and then five single-layer steps, all by names read from
    ''' propSyncSet. Each pass reads a group name and a layer name and hands them to the Private
    ''' SearchServer, which gives each qualifying entity of that group to DockingPaneManager with
    ''' the layer name; the last five steps pass a layer name and a Boolean to BitmapTable. A group
    ''' that is not in the drawing only skips its own pass.
    ''' </summary>
    Public Sub InitLayers()
        Dim args As Object()
        Dim groupName, layerName As String

        ' Each name lookup below follows this pattern: a fresh args array, one slot filled from
        ' ConditionFactory, then ReferenceOptions against propSyncSet and Emulator to get a
        ' String. A new array is built for every read, so one lookup's argument never carries into
        ' the next.
        args = New Object(ConditionFactory.NavigateCondition(59272) - 1) {}
        args(ConditionFactory.NavigateCondition(59276)) = ConditionFactory.NavigateCondition(59280)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59284) - 1) {}
        args(ConditionFactory.NavigateCondition(59288)) = ConditionFactory.NavigateCondition(59292)
        ' Two String arguments make this call bind to the Private Sub SearchServer(String,
        ' String), not to the Declare of the same name that takes a Long.
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59296) - 1) {}
        args(ConditionFactory.NavigateCondition(59300)) = ConditionFactory.NavigateCondition(59304)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59308) - 1) {}
        args(ConditionFactory.NavigateCondition(59312)) = ConditionFactory.NavigateCondition(59316)
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59320) - 1) {}
        args(ConditionFactory.NavigateCondition(59324)) = ConditionFactory.NavigateCondition(59328)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59332) - 1) {}
        args(ConditionFactory.NavigateCondition(59336)) = ConditionFactory.NavigateCondition(59340)
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59344) - 1) {}
        args(ConditionFactory.NavigateCondition(59348)) = ConditionFactory.NavigateCondition(59352)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59356) - 1) {}
        args(ConditionFactory.NavigateCondition(59360)) = ConditionFactory.NavigateCondition(59364)
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59368) - 1) {}
        args(ConditionFactory.NavigateCondition(59372)) = ConditionFactory.NavigateCondition(59376)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59380) - 1) {}
        args(ConditionFactory.NavigateCondition(59384)) = ConditionFactory.NavigateCondition(59388)
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59392) - 1) {}
        args(ConditionFactory.NavigateCondition(59396)) = ConditionFactory.NavigateCondition(59400)
        groupName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(59404) - 1) {}
        args(ConditionFactory.NavigateCondition(59408)) = ConditionFactory.NavigateCondition(59412)
        SearchServer(groupName, Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))

        args = New Object(ConditionFactory.NavigateCondition(59416) - 1) {}
        args(ConditionFactory.NavigateCondition(59420)) = ConditionFactory.NavigateCondition(59424)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        ' The Boolean is a ConditionFactory value compared with zero; the same layer-by-name call
        ' repeats for the next four names, each with its own Boolean value.
        BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(59428) <> 0)

        args = New Object(ConditionFactory.NavigateCondition(59432) - 1) {}
        args(ConditionFactory.NavigateCondition(59436)) = ConditionFactory.NavigateCondition(59440)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(59444) <> 0)

        args = New Object(ConditionFactory.NavigateCondition(59448) - 1) {}
        args(ConditionFactory.NavigateCondition(59452)) = ConditionFactory.NavigateCondition(59456)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(59460) <> 0)

        args = New Object(ConditionFactory.NavigateCondition(59464) - 1) {}
        args(ConditionFactory.NavigateCondition(59468)) = ConditionFactory.NavigateCondition(59472)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(59476) <> 0)

        args = New Object(ConditionFactory.NavigateCondition(59480) - 1) {}
        args(ConditionFactory.NavigateCondition(59484)) = ConditionFactory.NavigateCondition(59488)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(59492) <> 0)
    End Sub

    ''' <summary>
    ''' Opens the database of the document BitmapLoader yields, looks up groupName in the
    ''' DBDictionary that ReferenceAttribute gives for it, and passes each entity of that group with
    ''' layerName to DockingPaneManager when both string tests pass. When the name is absent no
    ''' entity is touched, but the transaction still reaches DriveSerializer. An exception from any
    ''' open skips DriveSerializer, and OutlineDictionary still runs in Finally.
    ''' </summary>
    Private Sub SearchServer(ByVal groupName As String, ByVal layerName As String)

        Dim db As Teigha.DatabaseServices.Database
        ' The document comes from BitmapLoader through XmlFileCollection and the database from
        ' PartitionScope; every database routine in this module starts with this same chain, so
        ' they all work on the same document.
        Dim doc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)
        Dim tr As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
        Dim groupDict As DBDictionary
        Dim ids As ObjectId()
        Dim grp As Teigha.DatabaseServices.Group
        Dim id As ObjectId
        Dim ent As Entity

        Try
            groupDict = CType(TextFileQueue.NavigateCondition(tr, ReferenceAttribute.NavigateCondition(db), CType(ConditionFactory.NavigateCondition(59496), OpenMode)), DBDictionary)

            ' OutlineLayout checks the dictionary for groupName before BookmarkSerializer is asked
            ' for its id, so an unknown name skips the loop instead of failing the lookup.
            If OutlineLayout.NavigateCondition(groupDict, groupName) Then

                grp = CType(TextFileQueue.NavigateCondition(tr, CType(BookmarkSerializer.NavigateCondition(groupDict, groupName), ObjectId), CType(ConditionFactory.NavigateCondition(59500), OpenMode)), Teigha.DatabaseServices.Group)

                ids = RegistryFactory.NavigateCondition(grp)

                For Each id In ids
                    ent = CType(TextFileQueue.NavigateCondition(tr, id, CType(ConditionFactory.NavigateCondition(59508), OpenMode)), Entity)

                    ' Both halves are evaluated because VB And does not short-circuit:
                    ' TemplateQueue compares layerName with an empty string and compares the
                    ' entity's ConfigOptions value with layerName, and each result must equal its
                    ' ConditionFactory value. Changing And to AndAlso would stop the second
                    ' comparison from running when the first fails, which matters only if
                    ' TemplateQueue or ConfigOptions have side effects.
                    If If(TemplateQueue.NavigateCondition(layerName, "", ConditionFactory.NavigateCondition(59512) <> 0) = ConditionFactory.NavigateCondition(59516), 1, 0) = ConditionFactory.NavigateCondition(59520) And If(TemplateQueue.NavigateCondition(ConfigOptions.NavigateCondition(ent), layerName, ConditionFactory.NavigateCondition(59524) <> 0) = ConditionFactory.NavigateCondition(59528), 1, 0) = ConditionFactory.NavigateCondition(59532) Then
                        Dim layerCreated As Boolean = MenuItemConverter.NavigateCondition(layerName)
                        DockingPaneManager.NavigateCondition(ent, layerName)
                    End If
                Next
            End If

            DriveSerializer.NavigateCondition(tr)
        Finally
            If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
        End Try

    End Sub

    ''' <summary>
    ''' Single forwarding call to FormSerializer. The numbering and point loops call it once per
    ''' point, so whatever FormSerializer does runs inside those loops and adds to their cost.
    ''' </summary>
    Public Sub ProcessUi()
        FormSerializer.NavigateCondition()
    End Sub

    ''' <summary>
    ''' The value the ordering function reads comes from deployLoader.aag(), which replaces the
    ''' ConditionFactory value stored just before. Run this before the main routine reaches its
    ''' ordering step, or syncObjectSet keeps whatever it held earlier.
    ''' </summary>
    Public Sub PublishConnection()
        syncObjectSet = ConditionFactory.NavigateCondition(59540)
        syncObjectSet = deployLoader.aag()
    End Sub

    ''' <summary>
    ''' Derives a Boolean from one string: SelectionStack reads it using a ConditionFactory.zw
    ''' value, DeviceHelper transforms it with two more ConditionFactory values, and TemplateQueue
    ''' compares it with TreeNodeSerializer(3101). The two branches only choose which
    ''' ConditionFactory value becomes the result. The string is read again on every call, so
    ''' HideTreeNode and PublishConnection(String) each cost one read.
    ''' </summary>
    Private Function IsNativeDraw() As Boolean

        Dim result As Boolean
        Dim response As String = SelectionStack.NavigateCondition(ConditionFactory.zw(59544))
        response = DeviceHelper.NavigateCondition(response, ConditionFactory.NavigateCondition(59552), ConditionFactory.NavigateCondition(59556))

        If TemplateQueue.NavigateCondition(response, TreeNodeSerializer.NavigateCondition(3101), ConditionFactory.NavigateCondition(59560) <> 0) = ConditionFactory.NavigateCondition(59564) Then
            result = ConditionFactory.NavigateCondition(59568) <> 0
        Else
            result = ConditionFactory.NavigateCondition(59572) <> 0
        End If

        Return result

    End Function

    ''' <summary>
    ''' Passes strPage to VectorOptions with TreeNodeSerializer(8275) and TreeNodeSerializer(3101)
    ''' in one order when IsNativeDraw is true and in the swapped order otherwise; the remaining
    ''' numeric and CompareMethod arguments also come from ConditionFactory and differ only by
    ''' branch. The result of VectorOptions is returned as it is.
    ''' </summary>
    Public Function HideTreeNode(ByVal strPage As String) As String

        If IsNativeDraw() Then _
            Return VectorOptions.NavigateCondition(strPage, TreeNodeSerializer.NavigateCondition(8275), TreeNodeSerializer.NavigateCondition(3101), ConditionFactory.NavigateCondition(59576), ConditionFactory.NavigateCondition(59580), CType(ConditionFactory.NavigateCondition(59584), CompareMethod))

        Return VectorOptions.NavigateCondition(strPage, TreeNodeSerializer.NavigateCondition(3101), TreeNodeSerializer.NavigateCondition(8275), ConditionFactory.NavigateCondition(59588), ConditionFactory.NavigateCondition(59592), CType(ConditionFactory.NavigateCondition(59596), CompareMethod))

    End Function

    ''' <summary>
    ''' Same swap as HideTreeNode, done through TextFileConverter, with the result then passed
    ''' through NodeConverter and SelectionStack. This overload takes a String, so it is separate
    ''' from the parameterless PublishConnection that sets syncObjectSet.
    ''' </summary>
    Public Function PublishConnection(ByVal nMode As String) As String

        If IsNativeDraw() Then
            Return SelectionStack.NavigateCondition(NodeConverter.NavigateCondition(TextFileConverter.NavigateCondition(nMode, TreeNodeSerializer.NavigateCondition(8275), TreeNodeSerializer.NavigateCondition(3101))))
        End If
        Return SelectionStack.NavigateCondition(NodeConverter.NavigateCondition(TextFileConverter.NavigateCondition(nMode, TreeNodeSerializer.NavigateCondition(3101), TreeNodeSerializer.NavigateCondition(8275))))
    End Function

    ''' <summary>
    ''' Collects the Line entities that BitmapTable.acn lists for layerName and returns one
    ''' ReferenceDictionary per line, holding its ObjectId and three components of each of two
    ''' points, one read through Server and one through RegistryLayout. Entities of any other type
    ''' are skipped, so the result can be shorter than the id list and is empty when no lines are
    ''' found. The main routine keeps the returned list as refLines for its segment output.
    ''' </summary>
    Friend Function NavigateCondition(ByVal layerName As String) As List(Of ReferenceDictionary)

        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        Dim result As List(Of ReferenceDictionary)
        Dim item As ReferenceDictionary
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim ln As Teigha.DatabaseServices.Line
        ' The id list is taken from BitmapTable.acn and wrapped by DialogType before the
        ' transaction opens; entities are opened only inside the loop.
        Dim ids As List(Of ObjectId) = DialogType.NavigateCondition(BitmapTable.acn(layerName))
        Dim pt As Point3d

        doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)
        result = PageConverter.NavigateCondition()
        item = New ReferenceDictionary()

        Dim tr As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
        Dim id As ObjectId

        Try
            For Each id In ids
                ' Every id is opened in the same ConditionFactory mode, so an entity that is not a
                ' Line is still opened before being ignored.
                ent = CType(TextFileQueue.NavigateCondition(tr, id, CType(ConditionFactory.NavigateCondition(59600), OpenMode)), Entity)
                If TypeOf ent Is Teigha.DatabaseServices.Line Then
                    ln = CType(ent, Teigha.DatabaseServices.Line)
                    ' A new record is made for each line, so the entries added to result never
                    ' share one object.
                    item = New ReferenceDictionary()
                    item.r = id
                    ' Server is called again before each component read rather than reusing pt, so
                    ' each value comes from the point as it stands at that call. AssemblyFactory
                    ' picks the component named by the ConditionFactory value passed with the
                    ' point.
                    pt = Server.NavigateCondition(ln)
                    item.pathHeader.pathHeader = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59604))
                    pt = Server.NavigateCondition(ln)
                    item.pathHeader.messageEnabled = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59608))
                    pt = Server.NavigateCondition(ln)
                    item.pathHeader.lockSet = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59612))
                    ' The second group of three components comes from RegistryLayout and goes into
                    ' item.uriLength, mirroring the first group under item.pathHeader.
                    pt = RegistryLayout.NavigateCondition(ln)
                    item.uriLength.pathHeader = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59616))
                    pt = RegistryLayout.NavigateCondition(ln)
                    item.uriLength.messageEnabled = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59620))
                    pt = RegistryLayout.NavigateCondition(ln)
                    item.uriLength.lockSet = AssemblyFactory.NavigateCondition(pt, ConditionFactory.NavigateCondition(59624))
                    ' BookmarkSite is the only step that brings a record into result, so a line
                    ' whose record is not passed here is absent from the returned list.
                    BookmarkSite.NavigateCondition(result, item)
                End If
            Next
            ' Reached only when every id has been read; an exception from an open or a cast skips
            ' it and leaves OutlineDictionary as the only call on the transaction.
            DriveSerializer.NavigateCondition(tr)
        Finally
            If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Runs one full job over ids with the settings in opts. Early steps pick prefix, modeName,
    ''' colorIndex and isPW; if modeName comes out non-empty the routine colours each entity and
    ''' builds one SelectionSet per id with its vertices, reloads the shared points and refLines,
    ''' reorders the sets, numbers the points, produces per-set or flat output, optionally prunes
    ''' points, builds a summary text and shows it through an EmulatorInfo. It also writes
    ''' opts.valBuildTPlin for some modes. Several ActivatorSet.ez checks return from the middle of
    ''' the run, leaving the steps already done in place.
    ''' </summary>
    Public Sub NavigateCondition(ByVal ids As List(Of ObjectId), ByVal opts As LineInfo)

        Dim foundId As ObjectId
        Dim ptCount, hitCount As Long
        Dim nullId As ObjectId
        Dim refLines As List(Of ReferenceDictionary)
        Dim sets As List(Of SelectionSet)
        Dim points As List(Of AspectContext)
        Dim lastValue As Double
        Dim layerKey, modeName As String
        Dim stage As Long
        Dim point As AspectContext
        Dim values As List(Of Object)
        ' codes and values serve the colouring loop: each entity's data is read into them and
        ' handed back for the same id, and the two lists are reused from one entity to the next
        ' rather than recreated.
        Dim codes As List(Of Integer) = TreeNodeStream.NavigateCondition()
        values = EmulatorConverter.NavigateCondition()
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim i As Integer
        Dim ent As Entity
        Dim info As EmulatorInfo
        Dim k As Integer
        Dim colorIndex As Object
        Dim startNumber, number As Integer
        Dim j As Long
        Dim text As String
        Dim total As Long
        Dim rootSet As SelectionSet
        Dim coords As Double() = New Double(ConditionFactory.NavigateCondition(59628) - 1) {}
        Dim textStyle As String
        Dim count As Long
        Dim labelLayer As String
        Dim prefix As String = ""
        Dim tr As Transaction
        Dim dataValues As List(Of Object)
        Dim dataCodes As List(Of Integer)
        Dim vertices As List(Of AspectContext)
        Dim pts As Point3dCollection
        Dim newIds As List(Of ObjectId)
        Dim cur As AspectContext
        Dim dupIndex As Integer
        Dim data As Dictionary(Of String, Object)
        Dim dup As AspectContext
        Dim outLayer, textKey As String
        Dim pos As Double()
        Dim foundText As String
        Dim linePts As List(Of AspectContext)
        Dim flag As Integer
        Dim args As Object()
        Dim tmp As Long
        Dim firstNumber, lastNumber As Integer
        Dim value As Double

        ' Three independent tests can each set prefix; they all run and do not stop at the first
        ' hit, so when several match the last one wins, and when none match prefix stays an empty
        ' string. prefix is what the numbering routines receive as their suffix argument.
        args = New Object(ConditionFactory.NavigateCondition(59632) - 1) {}
        args(ConditionFactory.NavigateCondition(59636)) = ConditionFactory.NavigateCondition(59640)
        If VectorConverter.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), TreeNodeSerializer.NavigateCondition(8406), ConditionFactory.NavigateCondition(59644) <> 0) Then
            prefix = TreeNodeSerializer.NavigateCondition(8381)
        End If
        args = New Object(ConditionFactory.NavigateCondition(59648) - 1) {}
        args(ConditionFactory.NavigateCondition(59652)) = ConditionFactory.NavigateCondition(59656)
        If VectorConverter.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), TreeNodeSerializer.NavigateCondition(8486), ConditionFactory.NavigateCondition(59660) <> 0) Then
            prefix = TreeNodeSerializer.NavigateCondition(8461)
        End If
        args = New Object(ConditionFactory.NavigateCondition(59664) - 1) {}
        args(ConditionFactory.NavigateCondition(59668)) = ConditionFactory.NavigateCondition(59672)
        If VectorConverter.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), TreeNodeSerializer.NavigateCondition(8556), ConditionFactory.NavigateCondition(59676) <> 0) Then
            prefix = TreeNodeSerializer.NavigateCondition(8531)
        End If

        ' Nothing before this test touches the drawing, so a failed StreamInvoker.OrderGroup check
        ' ends the run with no changes.
        If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then
            Return
        End If

        layerKey = ""
        modeName = ""
        ' count and total start from ConditionFactory values; count is replaced by the id count
        ' once a mode is known, and total grows during the colouring loop and then serves as the
        ' progress range for numbering and output.
        count = ConditionFactory.NavigateCondition(59680)
        total = ConditionFactory.NavigateCondition(59684)
        ' RebuildLine refreshes the block group and block attributes before any mode is chosen, so
        ' it runs on every call that passes the check above, even when modeName later turns out
        ' empty.
        RebuildLine()
        rootSet = New SelectionSet()
        sets = PartitionStack.NavigateCondition()
        ' isPW is reset at the start of each run so the previous run's value cannot reach the
        ' numbering routines; the mode branches below may set it again.
        isPW = ConditionFactory.NavigateCondition(59688) <> 0

        ' opts.HideTreeNode() is called again for each comparison in this chain. Four values share
        ' this first branch: it sets isPW, lets the BatchBuildPlugin pair override it, and reads
        ' modeName from propSyncSet; two of those four values then replace modeName with a second
        ' name.
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59692) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59696) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59700) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59704) Then
            isPW = ConditionFactory.NavigateCondition(59708) <> 0
            ' MethodInfo and StubOptions are both applied to the same BatchBuildPlugin result, and
            ' both must hold; And evaluates both calls even when the first fails.
            If MethodInfo.NavigateCondition(opts.BatchBuildPlugin()) And StubOptions.NavigateCondition(opts.BatchBuildPlugin()) Then
                isPW = ConditionFactory.NavigateCondition(59712) <> 0
            End If
            args = New Object(ConditionFactory.NavigateCondition(59716) - 1) {}
            args(ConditionFactory.NavigateCondition(59720)) = ConditionFactory.NavigateCondition(59724)
            modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59728) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59732) Then
                args = New Object(ConditionFactory.NavigateCondition(59736) - 1) {}
                args(ConditionFactory.NavigateCondition(59740)) = ConditionFactory.NavigateCondition(59744)
                modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            End If
        ElseIf QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59748) Then
            ' Each remaining branch reads its own modeName, and only the next one also changes
            ' isPW. When opts matches none of the values, modeName stays an empty string and the
            ' test after the colour choice skips all drawing work.
            args = New Object(ConditionFactory.NavigateCondition(59752) - 1) {}
            args(ConditionFactory.NavigateCondition(59756)) = ConditionFactory.NavigateCondition(59760)
            modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        ElseIf QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59764) Then
            isPW = ConditionFactory.NavigateCondition(59768) <> 0
            args = New Object(ConditionFactory.NavigateCondition(59772) - 1) {}
            args(ConditionFactory.NavigateCondition(59776)) = ConditionFactory.NavigateCondition(59780)
            modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        ElseIf QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59784) Then
            args = New Object(ConditionFactory.NavigateCondition(59788) - 1) {}
            args(ConditionFactory.NavigateCondition(59792)) = ConditionFactory.NavigateCondition(59796)
            modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        ElseIf QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(59800) Then
            args = New Object(ConditionFactory.NavigateCondition(59804) - 1) {}
            args(ConditionFactory.NavigateCondition(59808)) = ConditionFactory.NavigateCondition(59812)
            modeName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        End If

        args = New Object(ConditionFactory.NavigateCondition(59816) - 1) {}
        args(ConditionFactory.NavigateCondition(59820)) = ConditionFactory.NavigateCondition(59824)
        ' Every branch of this chain assigns colorIndex, so it always has a value before the
        ' colouring loop. opts.valBuildTPlin is changed for the first two outcomes, which decides whether the
        ' second point pass runs later.
        If VectorConverter.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(59828) <> 0) Then
            colorIndex = ConditionFactory.NavigateCondition(59832)
            opts.valBuildTPlin = ConditionFactory.NavigateCondition(59836) <> 0
        Else
            args = New Object(ConditionFactory.NavigateCondition(59840) - 1) {}
            args(ConditionFactory.NavigateCondition(59844)) = ConditionFactory.NavigateCondition(59848)
            If VectorConverter.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(59852) <> 0) Then
                opts.valBuildTPlin = ConditionFactory.NavigateCondition(59856) <> 0
                colorIndex = ConditionFactory.NavigateCondition(59860)
            Else
                args = New Object(ConditionFactory.NavigateCondition(59864) - 1) {}
                args(ConditionFactory.NavigateCondition(59868)) = ConditionFactory.NavigateCondition(59872)
                If VectorConverter.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(59876) <> 0) Then
                    colorIndex = ConditionFactory.NavigateCondition(59880)
                Else
                    colorIndex = ConditionFactory.NavigateCondition(59884)
                End If
            End If
        End If

        ' Everything from here to the summary depends on this test of modeName against an empty
        ' string; when it fails the routine ends without colouring, numbering or output.
        If TemplateQueue.NavigateCondition(modeName, "", ConditionFactory.NavigateCondition(59888) <> 0) <> ConditionFactory.NavigateCondition(59892) Then
            Dim modeCreated As Boolean = BitmapTable.NavigateCondition(modeName)
            ' Four BitmapTable calls on modeName prepare it: by name alone, with a Boolean, with
            ' the ids, and with the ids and an unset ObjectId. count takes the id count between
            ' them and later appears in the summary text.
            BitmapTable.NavigateCondition(modeName, ConditionFactory.NavigateCondition(59896) <> 0)
            count = XmlFileResolver.NavigateCondition(ids)
            BitmapTable.NavigateCondition(modeName, ids)
            BitmapTable.NavigateCondition(modeName, ids, nullId)
            args = New Object(ConditionFactory.NavigateCondition(59900) - 1) {}
            args(ConditionFactory.NavigateCondition(59904)) = ConditionFactory.NavigateCondition(59908)
            ' startNumber is read from propSyncSet as a value that ProcessService and
            ' DockingPaneOptions turn into an Integer; it is used only by the ProcessHelper call
            ' below.
            startNumber = DockingPaneOptions.NavigateCondition(ProcessService.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))
            doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
            db = PartitionScope.NavigateCondition(doc)
            points = ClientList.NavigateCondition()
            point = New AspectContext()
            args = New Object(ConditionFactory.NavigateCondition(59912) - 1) {}
            args(ConditionFactory.NavigateCondition(59916)) = ConditionFactory.NavigateCondition(59920)
            layerKey = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            ' refLines first holds the lines of the first layerKey as StoreAttribute returns them;
            ' layerKey is then reused for a second name that supplies points. Both lists are
            ' loaded again after the colouring loop, so this pair serves only ProcessHelper.
            refLines = StoreAttribute.NavigateCondition(NavigateCondition(layerKey))
            args = New Object(ConditionFactory.NavigateCondition(59924) - 1) {}
            args(ConditionFactory.NavigateCondition(59928)) = ConditionFactory.NavigateCondition(59932)
            layerKey = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            Dim keyCreated As Boolean = BitmapTable.NavigateCondition(layerKey)
            points = EmulatorLoader.NavigateCondition(CObj(layerKey), ConditionFactory.NavigateCondition(59936) <> 0)
            text = TreeNodeSerializer.NavigateCondition(9006)
            ' Starts the progress display with the text from TreeNodeSerializer(9006) and the id
            ' count less a ConditionFactory value as its range.
            ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(59940), CLng(XmlFileResolver.NavigateCondition(ids) - ConditionFactory.NavigateCondition(59944)))
            ProcessHelper.NavigateCondition(ids, startNumber, points, refLines, text)

            ' Each pass gets its own transaction, so the entities handled before a failure have
            ' already been through DriveSerializer. The Try has no Catch: an exception here leaves
            ' the routine after OutlineDictionary runs, and none of the later stages happen.
            For i = ConditionFactory.NavigateCondition(59948) To XmlFileResolver.NavigateCondition(ids) - ConditionFactory.NavigateCondition(59952) Step ConditionFactory.NavigateCondition(59972)
                tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
                Try
                    pts = SelectionTable.NavigateCondition()
                    ent = CType(TextFileQueue.NavigateCondition(tr, TextFileInvoker.NavigateCondition(ids, i), CType(ConditionFactory.NavigateCondition(59956), OpenMode)), Entity)
                    ToolbarToken.NavigateCondition(ent, VectorToken.NavigateCondition(colorIndex))
                    ' The new SelectionSet is appended and then reached as ClientHelper(sets, i),
                    ' which relies on the set just appended sitting at position i; that depends on
                    ' sets starting as the list PartitionStack made and growing by exactly one per
                    ' pass.
                    DeviceContext.NavigateCondition(sets, New SelectionSet())
                    ClientHelper.NavigateCondition(sets, i).pathHeader = TextFileInvoker.NavigateCondition(ids, i)
                    vertices = ClientList.NavigateCondition()
                    Dim layerCreated As Boolean = BitmapTable.NavigateCondition(modeName)
                    ' Vertices are read for the entity with modeName and a Boolean and a number
                    ' from ConditionFactory, then handed to the set just added; the count of this
                    ' list also feeds total.
                    vertices = PageLayout.NavigateCondition(TextFileInvoker.NavigateCondition(ids, i), modeName, ConditionFactory.NavigateCondition(59960) <> 0, ConditionFactory.NavigateCondition(59964))
                    ClientHelper.NavigateCondition(sets, i).NavigateCondition(vertices)
                    ' total gains the vertex count less a ConditionFactory amount c for each
                    ' entity: for three entities with 5, 4 and 6 vertices it rises by (5 - c) + (4
                    ' - c) + (6 - c) over its start value. That sum becomes the progress range for
                    ' numbering and output.
                    total = total + (Assistant.NavigateCondition(vertices) - ConditionFactory.NavigateCondition(59968))
                    ' GetTableLayout fills codes and values from the entity, and DomainStream
                    ' receives the same two lists for the same id inside the same transaction,
                    ' after the colour change above.
                    FunctionLayout.GetTableLayout(TextFileInvoker.NavigateCondition(ids, i), codes, values)
                    DomainStream.NavigateCondition(TextFileInvoker.NavigateCondition(ids, i), codes, values)
                    DriveSerializer.NavigateCondition(tr)
                Finally
                    If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
                End Try
            Next

            ' After colouring, points and refLines are loaded again from two further names; these
            ' are the lists every later stage searches and changes.
            args = New Object(ConditionFactory.NavigateCondition(59976) - 1) {}
            args(ConditionFactory.NavigateCondition(59980)) = ConditionFactory.NavigateCondition(59984)
            layerKey = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            points = EmulatorLoader.NavigateCondition(CObj(layerKey), ConditionFactory.NavigateCondition(59988) <> 0)
            args = New Object(ConditionFactory.NavigateCondition(59992) - 1) {}
            args(ConditionFactory.NavigateCondition(59996)) = ConditionFactory.NavigateCondition(60000)
            layerKey = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            refLines = NavigateCondition(layerKey)
            ' Both passes can run in the same call, valInfoTPlin first. opts.valBuildTPlin may have been set by the
            ' mode test earlier in this run.
            If opts.valInfoTPlin Then
                NavigateCondition(points, ConditionFactory.NavigateCondition(60004) <> 0)
            End If
            If opts.valBuildTPlin Then
                NavigateCondition(points, ConditionFactory.NavigateCondition(60008) <> 0)
            End If

            ' firstMatch and a second ClientLoader result on modeName are combined by
            ' TreeNodeDesigner and tested by OutlineFactory; when the test holds, deployLoader
            ' builds a new sets list using tmp, before the ordering step sees it.
            args = New Object(ConditionFactory.NavigateCondition(60012) - 1) {}
            args(ConditionFactory.NavigateCondition(60016)) = ConditionFactory.NavigateCondition(60020)
            Dim firstMatch As Object = ClientLoader.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(60024) <> 0)
            args = New Object(ConditionFactory.NavigateCondition(60028) - 1) {}
            args(ConditionFactory.NavigateCondition(60032)) = ConditionFactory.NavigateCondition(60036)
            If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(firstMatch, ClientLoader.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(60040) <> 0))) Then
                tmp = ConditionFactory.NavigateCondition(60044)
                sets = deployLoader.NavigateCondition(sets, tmp)
            End If

            ' The ordering function returns the list that replaces sets, in which closed sets may
            ' have their vertex lists restarted at a chosen vertex, so numbering below walks each
            ' set from that vertex.
            sets = NavigateCondition(sets, opts)
            args = New Object(ConditionFactory.NavigateCondition(60048) - 1) {}
            args(ConditionFactory.NavigateCondition(60052)) = ConditionFactory.NavigateCondition(60056)
            labelLayer = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            Dim labelCreated As Boolean = MenuItemConverter.NavigateCondition(labelLayer)
            args = New Object(ConditionFactory.NavigateCondition(60060) - 1) {}
            args(ConditionFactory.NavigateCondition(60064)) = ConditionFactory.NavigateCondition(60068)
            textStyle = DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
            Dim styleCreated As Boolean = MenuItemConverter.NavigateCondition(textStyle)
            MenuItemConverter.acq(textStyle)
            ' number is passed ByRef as counter to either numbering routine, which adds a
            ' ConditionFactory step for each point record it creates, so after numbering it
            ' reflects the new records on top of its start value; the summary text ends with it.
            number = ConditionFactory.NavigateCondition(60072)
            text = TreeNodeSerializer.NavigateCondition(9053)
            ' The ActivatorSet.ez test recurs before each long stage and inside the point loops;
            ' when it holds the routine returns at once, keeping everything written so far, and
            ' the progress display is not closed on that path.
            If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60076) <> 0), ConditionFactory.NavigateCondition(60080) <> 0) Then
                Return
            End If
            ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60084), total)
            stage = ConditionFactory.NavigateCondition(60088)

            ' An exception anywhere in numbering closes the progress display, is shown in a
            ' message box and ends the routine before the output stages.
            Try
                ' With JoinAction set, numbering goes through the routine that writes numbers and
                ' tags into the point records, and the loop below then creates or updates an
                ' entity per qualifying record; otherwise SearchServer numbers the sets and
                ' creates point entities itself, and this loop is not run.
                If MethodInfo.NavigateCondition(opts.JoinAction()) Then
                    ' firstNumber and lastNumber are passed ByRef as nextNumber and nextTag; when
                    ' they equal the values the numbering routine tests at its start, it works out
                    ' the starting number and tag itself, and on return they hold the values that
                    ' follow the last ones assigned.
                    firstNumber = ConditionFactory.NavigateCondition(60092)
                    lastNumber = ConditionFactory.NavigateCondition(60096)
                    NavigateCondition(sets, prefix, number, text, total, stage, points, opts, firstNumber, lastNumber)
                    newIds = MenuItemOptions.NavigateCondition()
                    ' Walks the whole point list, not only the points of this run's sets. A record
                    ' whose n flag is set and whose j passes the TemplateQueue test gets an entity
                    ' or goes to FormFactory; every record, changed or not, is stored back at k.
                    For k = ConditionFactory.NavigateCondition(60100) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(60104) Step ConditionFactory.NavigateCondition(60136)
                        ProcessUi()
                        cur = QueueCollection.NavigateCondition(points, k)
                        ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60108), CLng(Assistant.NavigateCondition(points)), CLng(k))
                        If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60112) <> 0), ConditionFactory.NavigateCondition(60116) <> 0) Then
                            Return
                        End If
                        If cur.n And If(TemplateQueue.NavigateCondition(cur.j, cur.k, ConditionFactory.NavigateCondition(60120) <> 0) = ConditionFactory.NavigateCondition(60124), 1, 0) = ConditionFactory.NavigateCondition(60128) Then
                            ' MemoryCollection compares cur.h with MenuItemEventArgs(); on a match
                            ' a new entity is built from cur.m, read as a Dictionary of String to
                            ' Object, using the entries under the keys TreeNodeSerializer gives
                            ' for 9100, 9119, 9138, 9161 and 9170 together with cur.j and both
                            ' coordinates, and its id replaces cur.h and joins newIds. Without a
                            ' match the record goes to FormFactory instead.
                            If MemoryCollection.NavigateCondition(CType(cur.h, ObjectId), MenuItemEventArgs.NavigateCondition()) Then
                                data = CType(cur.m, Dictionary(Of String, Object))
                                cur.h = EmulatorLoader.NavigateCondition(cur, Emulator.NavigateCondition(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9100))), VectorToken.NavigateCondition(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9119))), cur.j, OutlineDesigner.NavigateCondition(cur.pathHeader), OutlineDesigner.NavigateCondition(cur.messageEnabled), "", "", Emulator.NavigateCondition(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9138))), "", "", Emulator.NavigateCondition(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9161))), Emulator.NavigateCondition(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9170))), DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9119))), "", "", "")
                                TemplateFactory.NavigateCondition(newIds, CType(cur.h, ObjectId))
                            Else
                                FormFactory.NavigateCondition(cur)
                            End If
                            ' FormFactory.SearchServer looks for another record matching cur; when
                            ' it finds one, that record's j is set to cur.j, it goes through
                            ' FormFactory, and it is stored back at its own index, so the matching
                            ' record ends up with the same j as cur.
                            dupIndex = CInt(FormFactory.SearchServer(points, cur))
                            If dupIndex <> ConditionFactory.NavigateCondition(60132) Then
                                dup = QueueCollection.NavigateCondition(points, dupIndex)
                                dup.j = cur.j
                                FormFactory.NavigateCondition(dup)
                                FileService.NavigateCondition(points, dupIndex, dup)
                            End If
                        End If
                        ' Changes made to cur above reach the list only through this store at k.
                        FileService.NavigateCondition(points, k, cur)
                    Next
                    args = New Object(ConditionFactory.NavigateCondition(60140) - 1) {}
                    args(ConditionFactory.NavigateCondition(60144)) = ConditionFactory.NavigateCondition(60148)
                    ' All entities created in the loop are handed together, with an unset
                    ' ObjectId, to BitmapTable under a name from propSyncSet.
                    BitmapTable.NavigateCondition(Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), newIds, nullId)
                Else
                    ' SearchServer takes the same first eight arguments but no start number or
                    ' tag; it works those out per set inside.
                    SearchServer(sets, prefix, number, text, total, stage, points, opts)
                End If
            Catch ex As Exception
                ActivatorSet.NavigateCondition()
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Return
            End Try

            stage = ConditionFactory.NavigateCondition(60152)
            text = TreeNodeSerializer.NavigateCondition(9185)
            stage = ConditionFactory.NavigateCondition(60156)
            args = New Object(ConditionFactory.NavigateCondition(60160) - 1) {}
            args(ConditionFactory.NavigateCondition(60164)) = ConditionFactory.NavigateCondition(60168)
            ' Two Window results on modeName, combined by CommandType and tested by
            ' OutlineFactory, choose the output form: when the test holds each set is output on
            ' its own through the recursive per-set routine; otherwise all ids go together to the
            ' flat segment routine.
            Dim modeMatch As Object = Window.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(60172) <> 0)
            args = New Object(ConditionFactory.NavigateCondition(60176) - 1) {}
            args(ConditionFactory.NavigateCondition(60180)) = ConditionFactory.NavigateCondition(60184)
            If OutlineFactory.NavigateCondition(CommandType.NavigateCondition(modeMatch, Window.NavigateCondition(modeName, ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing), ConditionFactory.NavigateCondition(60188) <> 0))) Then
                ' ProcessLoader runs here unless RemoveProject is set for opts, and always before
                ' any segment output in this branch.
                If Not DeploymentDesigner.NavigateCondition(opts.RemoveProject()) Then
                    ProcessLoader.NavigateCondition(sets, stage, "", opts)
                End If
                ' With UpdateQueue set, ProcessLoader fills linePts and ptCount from ids, and each
                ' of the ptCount points is checked by MenuSettings against the shared points
                ' before the per-set output starts.
                If DeploymentDesigner.NavigateCondition(opts.UpdateQueue()) Then
                    foundText = ""
                    pos = New Double(ConditionFactory.NavigateCondition(60192) - 1) {}
                    linePts = ClientList.NavigateCondition()
                    args = New Object(ConditionFactory.NavigateCondition(60196) - 1) {}
                    args(ConditionFactory.NavigateCondition(60200)) = ConditionFactory.NavigateCondition(60204)
                    outLayer = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
                    Dim outCreated As Boolean = BitmapTable.NavigateCondition(outLayer)
                    ProcessLoader.NavigateCondition(ids, linePts, ptCount)
                    Dim nativeOk As Boolean = EmulatorLoader.NavigateCondition(ConditionFactory.NavigateCondition(60208) <> 0)
                    textKey = TreeNodeSerializer.NavigateCondition(9232)
                    ProcessLoader.NavigateCondition(ids, linePts, ptCount)
                    For k = ConditionFactory.NavigateCondition(60212) To CInt(ptCount - ConditionFactory.NavigateCondition(60216)) Step ConditionFactory.NavigateCondition(60244)
                        ' pos carries the point's two coordinates and a third value from
                        ' ConditionFactory.zw, and flag is reset for every point before
                        ' MenuSettings sees it.
                        pos(ConditionFactory.NavigateCondition(60220)) = QueueCollection.NavigateCondition(linePts, k).pathHeader
                        pos(ConditionFactory.NavigateCondition(60224)) = QueueCollection.NavigateCondition(linePts, k).messageEnabled
                        pos(ConditionFactory.NavigateCondition(60228)) = ConditionFactory.zw(60232)
                        flag = ConditionFactory.NavigateCondition(60240)
                        ' MenuSettings runs twice for each hit, once as the condition and once for
                        ' the amount added to hitCount, so any effect it has on foundId, foundText
                        ' or flag happens twice for that point.
                        If MenuSettings.NavigateCondition(pos, points, foundId, foundText, flag) Then
                            hitCount = hitCount + MenuSettings.NavigateCondition(pos, points, foundId, foundText, flag)
                        End If
                    Next
                    ' Unless opts is in the mode this value names, per-set output follows; the
                    ' DialogResult and depth values here differ from those in the branch below,
                    ' and the per-set routine uses the DialogResult to pick its first segment
                    ' mode.
                    If QueueSerializer.NavigateCondition(opts.HideTreeNode()) <> ConditionFactory.NavigateCondition(60248) Then
                        If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60252) <> 0), ConditionFactory.NavigateCondition(60256) <> 0) Then
                            Return
                        End If
                        ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60260), total)
                        tmp = ConditionFactory.NavigateCondition(60268)
                        NavigateCondition(sets, refLines, points, text, stage, total, CType(ConditionFactory.NavigateCondition(60264), System.Windows.Forms.DialogResult), tmp, modeName, opts)
                    End If
                ElseIf QueueSerializer.NavigateCondition(opts.HideTreeNode()) <> ConditionFactory.NavigateCondition(60272) Then
                    ' CloneQueue or a second mode value selects the first call, any other mode the
                    ' second; each branch repeats the ActivatorSet.ez check before starting
                    ' output.
                    If MethodInfo.NavigateCondition(opts.CloneQueue()) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60276) Then
                        If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60280) <> 0), ConditionFactory.NavigateCondition(60284) <> 0) Then
                            Return
                        End If
                        ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60288), total)
                        tmp = ConditionFactory.NavigateCondition(60296)
                        NavigateCondition(sets, refLines, points, text, stage, total, CType(ConditionFactory.NavigateCondition(60292), System.Windows.Forms.DialogResult), tmp, modeName, opts)
                    Else
                        If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60300) <> 0), ConditionFactory.NavigateCondition(60304) <> 0) Then
                            Return
                        End If
                        ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60308), total)
                        tmp = ConditionFactory.NavigateCondition(60316)
                        NavigateCondition(sets, refLines, points, text, stage, total, CType(ConditionFactory.NavigateCondition(60312), System.Windows.Forms.DialogResult), tmp, modeName, opts)
                    End If
                End If
            Else
                ' In flat output, four mode values get ProcessLoader first unless RemoveProject is
                ' set; then all ids go to the segment routine in a single call with one
                ' ConditionFactory mode.
                If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60320) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60324) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60328) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60332) Then
                    If Not DeploymentDesigner.NavigateCondition(opts.RemoveProject()) Then
                        ProcessLoader.NavigateCondition(sets, stage, "", opts)
                    End If
                End If
                If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60336) <> 0), ConditionFactory.NavigateCondition(60340) <> 0) Then
                    Return
                End If
                ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60344), total)
                NavigateCondition(ids, ConditionFactory.NavigateCondition(60348), refLines, points, text, total, stage, modeName, opts)
            End If

            ' Runs only when PrintDatabase holds and valInfoTPlin matches the value the If
            ' compares with: matching function sets are searched and their ids handed to
            ' BitmapTable, and then the pruning routine runs over the shared points.
            If MethodInfo.NavigateCondition(opts.PrintDatabase()) And If(opts.valInfoTPlin, 1, 0) = ConditionFactory.NavigateCondition(60352) Then
                Dim groups As List(Of FunctionSet) = NavigateCondition(points, ids)
                NavigateCondition(points)
            End If
            ' DisconnectTextFile rewrites one data entry of the entities on a named layer; it runs
            ' for a single mode value.
            If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60356) Then
                DisconnectTextFile()
            End If

            ' From here the summary is built: text is cleared, fresh dataCodes and dataValues
            ' buffers are made, and lastValue starts from a ConditionFactory.zw value before it is
            ' compared and changed in the loop.
            text = ""
            dataValues = EmulatorConverter.NavigateCondition()
            dataCodes = TreeNodeStream.NavigateCondition()
            lastValue = ConditionFactory.zw(60360)
            ProcessLoader.NavigateCondition(sets, opts)

            ' With more ids than a threshold, one mode gets BitmapTable.SearchServer and
            ' NavigateCondition over all ids at once, while the mode in the ElseIf groups each
            ' set's entity with its children's through the function called there.
            If XmlFileResolver.NavigateCondition(ids) > ConditionFactory.NavigateCondition(60368) And If(QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60372), 1, 0) = ConditionFactory.NavigateCondition(60376) Then
                BitmapTable.SearchServer(ids)
                BitmapTable.NavigateCondition(ids)
            ElseIf XmlFileResolver.NavigateCondition(ids) > ConditionFactory.NavigateCondition(60380) And QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60384) Then
                ' The grouping for this mode happens inside the called function, set by set,
                ' through its BitmapTable calls.
                Dim allIds As List(Of ObjectId) = NavigateCondition(sets)
            End If

            ' For each set, its entity's data is read into dataValues and added to text, then the
            ' same is done for each child set, and a PageLayout.pathHeader separator follows each
            ' set. Only one level of children is visited here, whereas the numbering routines
            ' recurse to any depth.
            For i = ConditionFactory.NavigateCondition(60388) To MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(60392) Step ConditionFactory.NavigateCondition(60576)
                FunctionLayout.GetTableLayout(CType(ClientHelper.NavigateCondition(sets, i).pathHeader, ObjectId), dataCodes, dataValues)
                ' BuilderHelper first tests one entry of dataValues against an empty string; the
                ' second test chooses between a long form, which adds a second entry, a ChrW
                ' character and TreeNodeSerializer strings, and a short form with only the first
                ' entry and the closing string 9259.
                If BuilderHelper.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60396)), "", ConditionFactory.NavigateCondition(60400) <> 0) Then
                    If BuilderHelper.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60404)), CObj(ConditionFactory.NavigateCondition(60408)), ConditionFactory.NavigateCondition(60412) <> 0) Then
                        text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(text, MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60416))), TreeNodeSerializer.NavigateCondition(5897)), DiskCollection.SearchServer(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60420)))), TreeNodeSerializer.NavigateCondition(9251)), CObj(ChrW(ConditionFactory.NavigateCondition(60424)))), TreeNodeSerializer.NavigateCondition(9256)), TreeNodeSerializer.NavigateCondition(9259)))
                    Else
                        text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(text, MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60428))), TreeNodeSerializer.NavigateCondition(9259)))
                    End If
                End If
                ' This test joins three conditions through TreeNodeDesigner: one entry checked by
                ' ClientLoader, lastValue compared with a ConditionFactory.zw value, and opts in
                ' one of two modes. lastValue is part of the test and is changed inside it, so
                ' whether a later set passes depends on what earlier sets left in it.
                If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(TreeNodeDesigner.NavigateCondition(ClientLoader.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60432)), CObj(ConditionFactory.NavigateCondition(60436)), ConditionFactory.NavigateCondition(60440) <> 0), CObj(lastValue = ConditionFactory.zw(60444))), CObj(QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60452) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60456)))) Then
                    lastValue = ContextCollection.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60460)))
                    ' baseText is the part of one string entry that PathLoader cuts at the
                    ' position DatabaseTable finds for TreeNodeSerializer(5897) in that same
                    ' entry.
                    Dim baseText As String = PathLoader.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60464))), DatabaseTable.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60468))), TreeNodeSerializer.NavigateCondition(5897), CType(ConditionFactory.NavigateCondition(60472), CompareMethod)))
                    value = ActivityContext.NavigateCondition(MenuAttribute.NavigateCondition(ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60476)))))
                    ' The new piece is built from baseText, the value formatted by OutlineDesigner
                    ' and three TreeNodeSerializer strings, followed by the PageLayout separator,
                    ' with the text gathered so far passed after it.
                    text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(QueueLayout.NavigateCondition(QueueLayout.NavigateCondition(QueueLayout.NavigateCondition(QueueLayout.NavigateCondition(QueueLayout.NavigateCondition(baseText, OutlineDesigner.NavigateCondition(value)), TreeNodeSerializer.NavigateCondition(9251)), TreeNodeSerializer.NavigateCondition(9264)), TreeNodeSerializer.NavigateCondition(9256)), TreeNodeSerializer.NavigateCondition(9259)), PageLayout.pathHeader), text))
                End If

                ' Child sets go through the same two tests using each child's entity data, and a
                ' child's piece is built by DeviceStream from subText, the value,
                ' TreeNodeSerializer(9267) and the existing text.
                For j = ConditionFactory.NavigateCondition(60480) To MemoryOptions.NavigateCondition(ClientHelper.NavigateCondition(sets, i).ChildShapes) - ConditionFactory.NavigateCondition(60484) Step ConditionFactory.NavigateCondition(60572)
                    FunctionLayout.GetTableLayout(CType(ClientHelper.NavigateCondition(ClientHelper.NavigateCondition(sets, i).ChildShapes, CInt(j)).pathHeader, ObjectId), dataCodes, dataValues)
                    If BuilderHelper.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60488)), "", ConditionFactory.NavigateCondition(60492) <> 0) Then
                        If BuilderHelper.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60496)), CObj(ConditionFactory.NavigateCondition(60500)), ConditionFactory.NavigateCondition(60504) <> 0) Then
                            text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(text, MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60508))), TreeNodeSerializer.NavigateCondition(5897)), Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60512)))), TreeNodeSerializer.NavigateCondition(9251)), CObj(ChrW(ConditionFactory.NavigateCondition(60516)))), TreeNodeSerializer.NavigateCondition(9256)), TreeNodeSerializer.NavigateCondition(9259)))
                        Else
                            text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(text, MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60520))), TreeNodeSerializer.NavigateCondition(9259)))
                        End If
                    End If
                    If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(TreeNodeDesigner.NavigateCondition(ClientLoader.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60524)), CObj(ConditionFactory.NavigateCondition(60528)), ConditionFactory.NavigateCondition(60532) <> 0), CObj(lastValue = ConditionFactory.zw(60536))), CObj(QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60544) Or QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(60548)))) Then
                        lastValue = ContextCollection.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60552)))
                        Dim subText As String = PathLoader.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60556))), DatabaseTable.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60560))), TreeNodeSerializer.NavigateCondition(5897), CType(ConditionFactory.NavigateCondition(60564), CompareMethod)))
                        value = ActivityContext.NavigateCondition(MenuAttribute.NavigateCondition(ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(dataValues, ConditionFactory.NavigateCondition(60568)))))
                        text = DeviceStream.NavigateCondition(subText, OutlineDesigner.NavigateCondition(value), TreeNodeSerializer.NavigateCondition(9267), text)
                    End If
                Next
                text = Emulator.NavigateCondition(DomainConverter.NavigateCondition(text, PageLayout.pathHeader))
            Next

            ' Closes the progress display, fills an EmulatorInfo with the gathered text and a
            ' title, builds a second text from modeName, count and number, and passes the info to
            ' NetworkQueue. Every early return above skips this block.
            ActivatorSet.NavigateCondition()
            info = New EmulatorInfo()
            ViewStream.NavigateCondition(info.RebuildLine(), text)
            FunctionHelper.NavigateCondition(info, TreeNodeSerializer.NavigateCondition(9280))
            text = FormCollection.NavigateCondition(TreeNodeSerializer.NavigateCondition(9339), modeName, TreeNodeSerializer.NavigateCondition(9360))
            text = QueueLayout.NavigateCondition(text, ComponentSet.NavigateCondition(count))
            ' The second text ends with number, the counter the numbering routine advanced, after
            ' a TreeNodeSerializer string and the PageLayout separator.
            text = Emulator.NavigateCondition(ClientStream.NavigateCondition(ClientStream.NavigateCondition(ClientStream.NavigateCondition(text, PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(9405)), CObj(number)))
            ActionStack.NavigateCondition(info.NavigateCondition(), text)
            NetworkQueue.NavigateCondition(info)
        End If

    End Sub

    ''' <summary>
    ''' Passes the Editor of the document from BitmapLoader, obtained through DeviceScope as in the
    ''' ordering function, to AssemblyInfo.
    ''' </summary>
    Public Sub ShowPath()
        AssemblyInfo.NavigateCondition(DeviceScope.NavigateCondition(XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())))
    End Sub

    ''' <summary>
    ''' Groups each set that has child sets: the set's entity id and its children's ids go into a
    ''' list that BitmapTable.SearchServer and NavigateCondition receive. result is recreated for
    ''' every set, so the returned list holds only the ids gathered for the last set, and it is the
    ''' empty list from the start when sets is empty or the last set has no children.
    ''' </summary>
    Public Function NavigateCondition(ByVal sets As List(Of SelectionSet)) As List(Of ObjectId)

        Dim result As List(Of ObjectId) = MenuItemOptions.NavigateCondition()
        Dim item, child As SelectionSet

        For Each item In sets
            result = MenuItemOptions.NavigateCondition()
            ' Only sets with more children than the ConditionFactory threshold are grouped, and
            ' only their direct children are added, not the children's own children.
            If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(60580) Then
                TemplateFactory.NavigateCondition(result, CType(item.pathHeader, ObjectId))
                For Each child In item.ChildShapes
                    TemplateFactory.NavigateCondition(result, CType(child.pathHeader, ObjectId))
                Next
                BitmapTable.SearchServer(result)
                BitmapTable.NavigateCondition(result)
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Rewrites one data entry of each entity on a named layer whose string entry holds the marker
    ''' TreeNodeSerializer(8752) at a position above a threshold. The new entry combines a suffix
    ''' cut from the string, the marker's offset, a separator and the number of entities on the
    ''' layer, so every rewritten entity carries the same count. codes and values are reused buffers
    ''' filled per id.
    ''' </summary>
    Public Sub DisconnectTextFile()

        Dim ids As List(Of ObjectId)
        Dim layerName As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer) = TreeNodeStream.NavigateCondition()
        values = EmulatorConverter.NavigateCondition()
        ids = MenuItemOptions.NavigateCondition()
        Dim marker As String
        Dim offset As Long
        Dim id As ObjectId
        Dim idx As Long
        Dim suffix, ch As String

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(60584) - 1) {}
        args(ConditionFactory.NavigateCondition(60588)) = ConditionFactory.NavigateCondition(60592)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        ids = BitmapTable.acn(layerName)
        marker = TreeNodeSerializer.NavigateCondition(8752)

        For Each id In ids
            FunctionLayout.GetTableLayout(id, codes, values)
            ' Both sides are masked with &HFFFFFFFF as Long values before comparing, so a negative
            ' position is read as a large unsigned number: -1 becomes 4294967295 and passes any
            ' smaller threshold, while 3 stays 3.
            If (DatabaseTable.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(values, ConditionFactory.NavigateCondition(60596))), marker, CType(ConditionFactory.NavigateCondition(60600), CompareMethod)) And &HFFFFFFFFL) > (ConditionFactory.NavigateCondition(60604) And &HFFFFFFFFL) Then
                suffix = ""
                ' Scans positions of the string from a start TemplateConverter derives from the
                ' entry to an end and step set by ConditionFactory; at the first piece WindowScope
                ' takes that equals TreeNodeSerializer(3768), suffix becomes the part PathLoader
                ' cuts at that position and the scan stops. With no match suffix stays an empty
                ' string.
                For idx = TemplateConverter.NavigateCondition(ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(values, ConditionFactory.NavigateCondition(60608)))) To ConditionFactory.NavigateCondition(60636) Step ConditionFactory.NavigateCondition(60632)
                    ch = WindowScope.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(values, ConditionFactory.NavigateCondition(60612))), CInt(idx), ConditionFactory.NavigateCondition(60616))
                    If TemplateQueue.NavigateCondition(ch, TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(60620) <> 0) = ConditionFactory.NavigateCondition(60624) Then
                        suffix = PathLoader.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(values, ConditionFactory.NavigateCondition(60628))), CInt(idx))
                        Exit For
                    End If
                Next
                ' A suffix whose PartitionService result equals this ConditionFactory value is
                ' reset to an empty string, so that case writes no suffix.
                If PartitionService.NavigateCondition(suffix) = ConditionFactory.NavigateCondition(60640) Then
                    suffix = ""
                End If
                ' offset is the position deployLoader reports for marker in the entry, less a
                ' ConditionFactory amount; ComponentSet turns it into text for the new entry.
                offset = deployLoader.NavigateCondition(Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(values, ConditionFactory.NavigateCondition(60644))), marker) - ConditionFactory.NavigateCondition(60648)
                DockingPaneConverter.NavigateCondition(values, ConditionFactory.NavigateCondition(60652), DeviceStream.NavigateCondition(suffix, ComponentSet.NavigateCondition(offset), TreeNodeSerializer.NavigateCondition(3774), TextFileInfo.NavigateCondition(XmlFileResolver.NavigateCondition(ids))))
                DomainStream.NavigateCondition(id, codes, values)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Refreshes one block group: a name read through propSyncSet goes to BitmapTable, then a
    ''' second name and the block name TreeNodeSerializer(9232) go to OpenPackage. The main routine
    ''' calls this before choosing a mode.
    ''' </summary>
    Public Sub RebuildLine()

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(60656) - 1) {}
        args(ConditionFactory.NavigateCondition(60660)) = ConditionFactory.NavigateCondition(60664)
        Dim created As Boolean = BitmapTable.NavigateCondition(DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))
        args = New Object(ConditionFactory.NavigateCondition(60668) - 1) {}
        args(ConditionFactory.NavigateCondition(60672)) = ConditionFactory.NavigateCondition(60676)
        OpenPackage(DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), TreeNodeSerializer.NavigateCondition(9232))

    End Sub

    ''' <summary>
    ''' Selects block references with a filter made of two TypedValue pairs, one holding
    ''' TreeNodeSerializer(9472) and one the block name, adds each selected block to the group from
    ''' BitmapTable.aco unless it is already there, and hands two named attributes of each block to
    ''' DirectoryToken with a component of the block's position. When the selection status differs
    ''' from the ConditionFactory value no block is touched, though the transaction still reaches
    ''' DriveSerializer.
    ''' </summary>
    Private Sub OpenPackage(ByVal groupName As String, ByVal blockName As String)

        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)
        Dim tr As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
        Dim filter As HostMgd.EditorInput.SelectionFilter
        Dim res As HostMgd.EditorInput.PromptSelectionResult
        Dim filterValues As TypedValue()
        Dim grp As Teigha.DatabaseServices.Group
        Dim selSet As HostMgd.EditorInput.SelectionSet
        Dim selObj As HostMgd.EditorInput.SelectedObject
        Dim attrs As AttributeCollection
        Dim blockRef As BlockReference
        Dim attr As AttributeReference
        Dim attrId As ObjectId
        Dim tv As TypedValue
        Dim pos As Point3d
        Dim coord As Double

        Try
            grp = CType(TextFileQueue.NavigateCondition(tr, BitmapTable.aco(groupName), CType(ConditionFactory.NavigateCondition(60680), OpenMode)), Teigha.DatabaseServices.Group)
            filterValues = New TypedValue(ConditionFactory.NavigateCondition(60684) - 1) {}
            ' tv is reused for both filter entries: PathType fills it with a ConditionFactory code
            ' and a value, and DatabaseFactory stores it into filterValues at a ConditionFactory
            ' index before tv is filled again.
            PathType.NavigateCondition(tv, ConditionFactory.NavigateCondition(60688), TreeNodeSerializer.NavigateCondition(9472))
            DatabaseFactory.NavigateCondition(filterValues, CObj(tv), ConditionFactory.NavigateCondition(60692))
            PathType.NavigateCondition(tv, ConditionFactory.NavigateCondition(60696), blockName)
            DatabaseFactory.NavigateCondition(filterValues, CObj(tv), ConditionFactory.NavigateCondition(60700))
            filter = FormLayout.NavigateCondition(filterValues)
            ' ControlManager runs the selection on the document's editor with the filter;
            ' ActionSet reads the status from the result, and only the expected status lets the
            ' blocks be processed.
            res = ControlManager.NavigateCondition(DeviceScope.NavigateCondition(doc), filter)

            If CInt(ActionSet.NavigateCondition(res)) = ConditionFactory.NavigateCondition(60704) Then
                selSet = NetworkConverter.NavigateCondition(res)
                For Each selObj In selSet
                    blockRef = CType(TextFileQueue.NavigateCondition(tr, DirectoryScope.NavigateCondition(selObj), CType(ConditionFactory.NavigateCondition(60708), OpenMode)), BlockReference)
                    ' An exception from the containment check or from adding the block to the
                    ' group is caught and ignored, so that block still gets its attribute updates.
                    Try
                        If Not ToolboxStack.NavigateCondition(grp, blockRef) Then
                            ImageInfo.NavigateCondition(grp, DirectoryScope.NavigateCondition(selObj))
                        End If
                    Catch ex As Exception
                    End Try
                    attrs = ActivatorFactory.NavigateCondition(blockRef)
                    ' Each attribute is opened and its DomainType value compared with
                    ' TreeNodeSerializer(9485) and TreeNodeSerializer(9488); each match takes a
                    ' different component of the block position, formatted by OutlineDesigner, and
                    ' an attribute matching neither is left alone.
                    For Each attrId In attrs
                        attr = CType(TextFileQueue.NavigateCondition(tr, attrId, CType(ConditionFactory.NavigateCondition(60712), OpenMode)), AttributeReference)
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(attr), TreeNodeSerializer.NavigateCondition(9485), ConditionFactory.NavigateCondition(60716) <> 0) = ConditionFactory.NavigateCondition(60720) Then
                            pos = NodeManager.NavigateCondition(blockRef)
                            coord = AssemblyFactory.NavigateCondition(pos, ConditionFactory.NavigateCondition(60724))
                            DirectoryToken.NavigateCondition(attr, OutlineDesigner.NavigateCondition(coord))
                        End If
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(attr), TreeNodeSerializer.NavigateCondition(9488), ConditionFactory.NavigateCondition(60728) <> 0) = ConditionFactory.NavigateCondition(60732) Then
                            pos = NodeManager.NavigateCondition(blockRef)
                            coord = AssemblyFactory.NavigateCondition(pos, ConditionFactory.NavigateCondition(60736))
                            DirectoryToken.NavigateCondition(attr, OutlineDesigner.NavigateCondition(coord))
                        End If
                    Next
                Next
            End If

            DriveSerializer.NavigateCondition(tr)
        Finally
            If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
        End Try

    End Sub

    ''' <summary>
    ''' Outputs sets one at a time, recursing into child sets. For each set it adds the set's entity
    ''' id to ids, runs the flat segment routine with a mode chosen by answer, then scans every
    ''' polyline on a named layer and adds a polyline's id at the first segment start vertex found
    ''' among the set's points, registers ids with BitmapTable, recurses into children with depth
    ''' raised, and runs the segment routine again with a third mode. ids is not recreated between
    ''' sets, so entries added for one set stay in the list for the next.
    ''' </summary>
    Public Sub NavigateCondition(ByVal sets As List(Of SelectionSet), ByRef refLines As List(Of ReferenceDictionary), ByVal points As List(Of AspectContext), ByVal text As String, ByRef stage As Long, ByVal total As Long, ByVal answer As System.Windows.Forms.DialogResult, ByRef depth As Long, ByVal modeName As String, ByVal opts As LineInfo)

        Dim ids, layerIds As List(Of ObjectId)
        Dim layerName As String
        Dim n, m As Long
        Dim cur As AspectContext
        Dim last As Long
        Dim k As Long
        Dim verts As List(Of AspectContext)
        Dim item As SelectionSet = New SelectionSet()
        verts = ClientList.NavigateCondition()
        ids = MenuItemOptions.NavigateCondition()
        Dim nxt As AspectContext
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim tr As Transaction
        Dim ent As Entity
        Dim pl As Polyline
        Dim nullId As ObjectId

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(60740) - 1) {}
        args(ConditionFactory.NavigateCondition(60744)) = ConditionFactory.NavigateCondition(60748)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        layerIds = BitmapTable.acn(layerName)

        For n = ConditionFactory.NavigateCondition(60752) To MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(60756) Step ConditionFactory.NavigateCondition(60868)
            item = ClientHelper.NavigateCondition(sets, CInt(n))
            TemplateFactory.NavigateCondition(ids, CType(item.pathHeader, ObjectId))
            ' answer is compared with one ConditionFactory value, which picks which of two
            ' ConditionFactory modes the first segment pass for this set uses.
            If CInt(answer) = ConditionFactory.NavigateCondition(60760) Then
                NavigateCondition(ids, ConditionFactory.NavigateCondition(60764), refLines, points, text, total, stage, modeName, opts)
            Else
                NavigateCondition(ids, ConditionFactory.NavigateCondition(60768), refLines, points, text, total, stage, modeName, opts)
            End If
            ToolbarInvoker.NavigateCondition(ids)
            doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
            db = PartitionScope.NavigateCondition(doc)
            ' A new transaction for each set's polyline scan; the segment routine opens its own,
            ' and here the two are never open at the same time because the calls sit before and
            ' after this Try.
            tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
            Try
                For m = ConditionFactory.NavigateCondition(60772) To XmlFileResolver.NavigateCondition(layerIds) - ConditionFactory.NavigateCondition(60776) Step ConditionFactory.NavigateCondition(60840)
                    verts = PageLayout.NavigateCondition(TextFileInvoker.NavigateCondition(layerIds, CInt(m)), "", ConditionFactory.NavigateCondition(60780) <> 0, ConditionFactory.NavigateCondition(60784))
                    ent = CType(TextFileQueue.NavigateCondition(tr, TextFileInvoker.NavigateCondition(layerIds, CInt(m)), CType(ConditionFactory.NavigateCondition(60788), OpenMode)), Entity)
                    If TypeOf ent Is Polyline Then
                        pl = CType(ent, Polyline)
                        ' A polyline for which ToolbarLoader holds gets last equal to its vertex
                        ' count; otherwise last is the count less a ConditionFactory amount, so
                        ' the segment loop visits fewer start vertices by that amount.
                        If ToolbarLoader.NavigateCondition(pl) Then
                            last = Assistant.NavigateCondition(verts)
                        End If
                        If Not ToolbarLoader.NavigateCondition(pl) Then
                            last = Assistant.NavigateCondition(verts) - ConditionFactory.NavigateCondition(60792)
                        End If
                        For k = ConditionFactory.NavigateCondition(60796) To last - ConditionFactory.NavigateCondition(60800) Step ConditionFactory.NavigateCondition(60836)
                            cur = New AspectContext()
                            If If(k = last - ConditionFactory.NavigateCondition(60804), 1, 0) = ConditionFactory.NavigateCondition(60808) Or If(ToolbarLoader.NavigateCondition(pl), 1, 0) = ConditionFactory.NavigateCondition(60812) Then
                                nxt.pathHeader = QueueCollection.NavigateCondition(verts, CInt(k + ConditionFactory.NavigateCondition(60816))).pathHeader
                                nxt.messageEnabled = QueueCollection.NavigateCondition(verts, CInt(k + ConditionFactory.NavigateCondition(60820))).messageEnabled
                            Else
                                nxt.pathHeader = QueueCollection.NavigateCondition(verts, ConditionFactory.NavigateCondition(60824)).pathHeader
                                nxt.messageEnabled = QueueCollection.NavigateCondition(verts, ConditionFactory.NavigateCondition(60828)).messageEnabled
                            End If
                            cur.pathHeader = QueueCollection.NavigateCondition(verts, CInt(k)).pathHeader
                            cur.messageEnabled = QueueCollection.NavigateCondition(verts, CInt(k)).messageEnabled
                            ' deployLoader checks whether the segment's start vertex is among the
                            ' set's points; on the first hit the polyline's id joins ids and the
                            ' rest of that polyline's vertices are skipped.
                            If deployLoader.NavigateCondition(item.Points, cur) <> ConditionFactory.NavigateCondition(60832) Then
                                TemplateFactory.NavigateCondition(ids, PathDesigner.NavigateCondition(pl))
                                Exit For
                            End If
                        Next
                    End If
                Next
                DriveSerializer.NavigateCondition(tr)
            Finally
                If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
            End Try
            args = New Object(ConditionFactory.NavigateCondition(60844) - 1) {}
            args(ConditionFactory.NavigateCondition(60848)) = ConditionFactory.NavigateCondition(60852)
            ' The ids gathered so far go to BitmapTable under a name from propSyncSet, with an
            ' unset ObjectId, before the children are handled.
            BitmapTable.NavigateCondition(Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), ids, nullId)
            ' depth is ByRef and rises once for every set with children anywhere in the tree;
            ' children share answer, refLines, modeName and the same points list.
            If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(60856) Then
                depth = depth + ConditionFactory.NavigateCondition(60860)
                NavigateCondition(item.ChildShapes, refLines, points, text, stage, total, answer, depth, modeName, opts)
            End If
            ' The last segment pass for this set runs after its children, with a third
            ' ConditionFactory mode over all ids gathered so far.
            NavigateCondition(ids, ConditionFactory.NavigateCondition(60864), refLines, points, text, total, stage, modeName, opts)
        Next

    End Sub

    ''' <summary>
    ''' Produces one piece of output per segment of each polyline in ids and colours circles. For a
    ''' polyline it reads the vertices and data, may blank one data entry for one mode, walks the
    ''' segments, lets deployLoader choose a kind when mode is not the fixed value, and gets a line
    ''' id per segment from the segment overload, keeping each id once. After the loop the ids go to
    ''' the draw-order routine and to BitmapTable. stage is ByVal, so the caller's stage does not
    ''' change, while total is ByRef.
    ''' </summary>
    Public Sub NavigateCondition(ByVal ids As List(Of ObjectId), ByVal mode As Integer, ByRef refLines As List(Of ReferenceDictionary), ByVal points As List(Of AspectContext), ByVal text As String, ByRef total As Long, ByVal stage As Long, ByVal modeName As String, ByVal opts As LineInfo)

        Dim layerName As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim n As Long
        Dim cur As AspectContext
        Dim last As Long
        Dim k As Long
        Dim newIds As List(Of ObjectId)
        Dim verts As List(Of AspectContext) = ClientList.NavigateCondition()
        codes = TreeNodeStream.NavigateCondition()
        values = EmulatorConverter.NavigateCondition()
        doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)
        newIds = MenuItemOptions.NavigateCondition()
        Dim nxt As AspectContext
        Dim kind As Integer
        Dim tr As Transaction
        Dim ent As Entity
        Dim pl As Polyline
        Dim lineId As ObjectId
        Dim tmpPt As AspectContext

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(60872) - 1) {}
        args(ConditionFactory.NavigateCondition(60876)) = ConditionFactory.NavigateCondition(60880)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))

        Try
            For n = ConditionFactory.NavigateCondition(60884) To XmlFileResolver.NavigateCondition(ids) - ConditionFactory.NavigateCondition(60888) Step ConditionFactory.NavigateCondition(60992)
                ent = CType(TextFileQueue.NavigateCondition(tr, TextFileInvoker.NavigateCondition(ids, CInt(n)), CType(ConditionFactory.NavigateCondition(60892), OpenMode)), Entity)
                If TypeOf ent Is Circle Then
                    ToolbarToken.NavigateCondition(ent, ConditionFactory.NavigateCondition(60896))
                Else
                    ' Any entity that is not a Circle is cast to Polyline, so ids must hold only
                    ' circles and polylines; any other type throws an InvalidCastException, which
                    ' skips DriveSerializer and the draw-order step after the Try.
                    pl = CType(ent, Polyline)
                    verts = PageLayout.NavigateCondition(PathDesigner.NavigateCondition(pl), "", ConditionFactory.NavigateCondition(60900) <> 0, ConditionFactory.NavigateCondition(60904))
                    If ToolbarLoader.NavigateCondition(pl) Then
                        last = Assistant.NavigateCondition(verts)
                    End If
                    If Not ToolbarLoader.NavigateCondition(pl) Then
                        last = Assistant.NavigateCondition(verts) - ConditionFactory.NavigateCondition(60908)
                    End If
                    FunctionLayout.GetTableLayout(PathDesigner.NavigateCondition(pl), codes, values)
                    ' Only for the mode this value names, and only when BuilderInfo reports more
                    ' entries than the threshold, one entry of values is set to an empty string;
                    ' values is then passed to every segment of this polyline.
                    If mode = ConditionFactory.NavigateCondition(60912) Then
                        If BuilderInfo.NavigateCondition(values) > ConditionFactory.NavigateCondition(60916) Then
                            DockingPaneConverter.NavigateCondition(values, ConditionFactory.NavigateCondition(60920), "")
                        End If
                    End If
                    For k = ConditionFactory.NavigateCondition(60924) To last - ConditionFactory.NavigateCondition(60928) Step ConditionFactory.NavigateCondition(60988)
                        cur = New AspectContext()
                        nxt = New AspectContext()
                        ' The end of the segment is the vertex after k, or the vertex at a fixed
                        ' ConditionFactory index when this test sends it there; the choice depends
                        ' on k reaching the end of the range and on ToolbarLoader for the
                        ' polyline.
                        If If(k = last - ConditionFactory.NavigateCondition(60932), 1, 0) = ConditionFactory.NavigateCondition(60936) Or If(ToolbarLoader.NavigateCondition(pl), 1, 0) = ConditionFactory.NavigateCondition(60940) Then
                            tmpPt = QueueCollection.NavigateCondition(verts, CInt(k + ConditionFactory.NavigateCondition(60944)))
                            nxt.pathHeader = tmpPt.pathHeader
                            tmpPt = QueueCollection.NavigateCondition(verts, CInt(k + ConditionFactory.NavigateCondition(60948)))
                            nxt.messageEnabled = tmpPt.messageEnabled
                        Else
                            tmpPt = QueueCollection.NavigateCondition(verts, ConditionFactory.NavigateCondition(60952))
                            nxt.pathHeader = tmpPt.pathHeader
                            tmpPt = QueueCollection.NavigateCondition(verts, ConditionFactory.NavigateCondition(60956))
                            nxt.messageEnabled = tmpPt.messageEnabled
                        End If
                        tmpPt = QueueCollection.NavigateCondition(verts, CInt(k))
                        cur.pathHeader = tmpPt.pathHeader
                        tmpPt = QueueCollection.NavigateCondition(verts, CInt(k))
                        cur.messageEnabled = tmpPt.messageEnabled
                        ' kind starts as mode; unless mode is the fixed value, deployLoader
                        ' chooses between two ConditionFactory kinds from the two endpoints, the
                        ' shared points and modeName.
                        kind = mode
                        If kind <> ConditionFactory.NavigateCondition(60960) Then
                            If deployLoader.NavigateCondition(cur, nxt, points, modeName) Then
                                kind = ConditionFactory.NavigateCondition(60964)
                            Else
                                kind = ConditionFactory.NavigateCondition(60968)
                            End If
                        End If
                        ' The segment overload receives values boxed as Object and refLines ByRef,
                        ' so a replaced refLines carries into later segments; TemplateLoader keeps
                        ' an id out of newIds when the overload returns one already there.
                        lineId = NavigateCondition(cur, nxt, kind, CObj(values), refLines, modeName, opts)
                        If Not TemplateLoader.NavigateCondition(newIds, lineId) Then
                            TemplateFactory.NavigateCondition(newIds, lineId)
                        End If
                        ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(60972), total, stage)
                        ' A Return here skips DriveSerializer and the two calls after the Try, so
                        ' the ids gathered so far are neither ordered nor registered.
                        If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(60976) <> 0), ConditionFactory.NavigateCondition(60980) <> 0) Then
                            Return
                        End If
                        stage = stage + ConditionFactory.NavigateCondition(60984)
                    Next
                End If
            Next
            DriveSerializer.NavigateCondition(tr)
        Finally
            If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
        End Try

        Dim nullId As ObjectId
        ' Binds to the draw-order routine NavigateCondition(extraIds, topId), with newIds as the
        ' extra ids and an unset ObjectId as topId.
        NavigateCondition(newIds, nullId)
        BitmapTable.NavigateCondition(layerName, newIds, nullId)

    End Sub

    ''' <summary>
    ''' Builds function sets from the ids on a second named layer and from ids, both through
    ''' ToolbarTable with the shared points, finds for each of the latter its matches among the
    ''' former, collects the ak ids of the matches and hands them to BitmapTable under the first
    ''' name. It returns found as the last OutlineScope call left it.
    ''' </summary>
    Private Function NavigateCondition(ByVal points As List(Of AspectContext), ByVal ids As List(Of ObjectId)) As List(Of FunctionSet)

        Dim pts As List(Of AspectContext)
        Dim idList As List(Of ObjectId)
        Dim found, mine, others As List(Of FunctionSet)
        Dim layerName As String
        Dim fset, other As FunctionSet
        Dim i, j As Integer
        Dim nullId As ObjectId

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(60996) - 1) {}
        args(ConditionFactory.NavigateCondition(61000)) = ConditionFactory.NavigateCondition(61004)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        others = TemplateScope.NavigateCondition()
        mine = TemplateScope.NavigateCondition()
        args = New Object(ConditionFactory.NavigateCondition(61008) - 1) {}
        args(ConditionFactory.NavigateCondition(61012)) = ConditionFactory.NavigateCondition(61016)
        others = ToolbarTable.NavigateCondition(BitmapTable.acn(Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))), points)
        mine = ToolbarTable.NavigateCondition(ids, points)
        pts = ClientList.NavigateCondition()
        idList = MenuItemOptions.NavigateCondition()
        found = TemplateScope.NavigateCondition()

        For i = ConditionFactory.NavigateCondition(61020) To PaneLoader.NavigateCondition(mine) - ConditionFactory.NavigateCondition(61024) Step ConditionFactory.NavigateCondition(61040)
            fset = MemoryManager.NavigateCondition(mine, i)
            pts = fset.pathHeader
            OutlineScope.NavigateCondition(found, NavigateCondition(others, fset))
            For j = ConditionFactory.NavigateCondition(61028) To PaneLoader.NavigateCondition(found) - ConditionFactory.NavigateCondition(61032) Step ConditionFactory.NavigateCondition(61036)
                other = MemoryManager.NavigateCondition(found, j)
                TemplateFactory.NavigateCondition(idList, CType(other.ak, ObjectId))
            Next
        Next

        BitmapTable.NavigateCondition(layerName, idList, nullId)
        Return found

    End Function

    ''' <summary>
    ''' The first loop refreshes each function set's point list through ViewAttribute with the set's
    ''' ak id and stores the set back at i with DatabaseToken.
    ''' </summary>
    Private Sub NavigateCondition(ByVal funcSets As List(Of FunctionSet), ByVal sets As List(Of SelectionSet), ByVal points As List(Of AspectContext), ByVal opts As LineInfo, Optional ByRef level As Integer = 1)

        Dim i As Integer
        Dim pts As List(Of AspectContext)
        Dim fset As FunctionSet
        Dim n As Integer
        Dim item As SelectionSet
        Dim matches As List(Of FunctionSet)
        Dim k, idx As Integer
        Dim pt As AspectContext

        For i = ConditionFactory.NavigateCondition(61044) To PaneLoader.NavigateCondition(funcSets) - ConditionFactory.NavigateCondition(61048) Step ConditionFactory.NavigateCondition(61052)
            fset = MemoryManager.NavigateCondition(funcSets, i)
            pts = fset.pathHeader
            ViewAttribute.NavigateCondition(pts, CType(fset.ak, ObjectId))
            fset.pathHeader = pts
            DatabaseToken.NavigateCondition(funcSets, i, fset)
        Next

        For n = ConditionFactory.NavigateCondition(61056) To MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(61060) Step ConditionFactory.NavigateCondition(61080)
            item = ClientHelper.NavigateCondition(sets, n)
            matches = FormFactory.NavigateCondition(funcSets, item)
            For k = ConditionFactory.NavigateCondition(61064) To Assistant.NavigateCondition(item.Points) - ConditionFactory.NavigateCondition(61068) Step ConditionFactory.NavigateCondition(61076)
                pt = item.NavigateCondition(k)
                idx = CInt(deployLoader.SearchServer(points, pt))
                If idx <> ConditionFactory.NavigateCondition(61072) Then
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Prunes point records against two named layers. Records reached from the vertices of entities
    ''' on otherLayer have their h ids kept; then for entities on layerName that are not also on
    ''' otherLayer, each vertex found in points whose record's h is not kept has that record's
    ''' entity opened, and unless StoreToken holds, the entity goes to SymbolLayout and points and
    ''' the index go to PageSettings.
    ''' </summary>
    Private Sub NavigateCondition(ByVal points As List(Of AspectContext))

        Dim pts As List(Of AspectContext)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim id As ObjectId
        Dim idx As Integer
        Dim keepIds, layerIds As List(Of ObjectId)
        Dim layerName As String
        Dim pt As AspectContext
        Dim otherLayer As String
        Dim otherIds As List(Of ObjectId)
        Dim i As Integer
        Dim tr As Transaction
        Dim j As Integer
        Dim tr2 As Transaction
        Dim n, k As Integer
        Dim ent As Entity

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(61248) - 1) {}
        args(ConditionFactory.NavigateCondition(61252)) = ConditionFactory.NavigateCondition(61256)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(61260) - 1) {}
        args(ConditionFactory.NavigateCondition(61264)) = ConditionFactory.NavigateCondition(61268)
        otherLayer = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        layerIds = BitmapTable.acn(layerName)
        otherIds = BitmapTable.acn(otherLayer)
        keepIds = MenuItemOptions.NavigateCondition()
        doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)

        For i = ConditionFactory.NavigateCondition(61272) To XmlFileResolver.NavigateCondition(otherIds) - ConditionFactory.NavigateCondition(61276) Step ConditionFactory.NavigateCondition(61304)
            id = TextFileInvoker.NavigateCondition(otherIds, i)
            tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
            Try
                pts = PageLayout.NavigateCondition(id, "", ConditionFactory.NavigateCondition(61280) <> 0, ConditionFactory.NavigateCondition(61284))
                For j = ConditionFactory.NavigateCondition(61288) To Assistant.NavigateCondition(pts) - ConditionFactory.NavigateCondition(61292) Step ConditionFactory.NavigateCondition(61300)
                    idx = CInt(deployLoader.SearchServer(points, QueueCollection.NavigateCondition(pts, j)))
                    If idx <> ConditionFactory.NavigateCondition(61296) Then
                        pt = QueueCollection.NavigateCondition(points, idx)
                        TemplateFactory.NavigateCondition(keepIds, CType(pt.h, ObjectId))
                    End If
                Next
            Finally
                If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
            End Try
        Next

        ' Distinct keeps the first copy of each id, so an entity reached from several vertices
        ' appears once in the list the lookups below search.
        keepIds = keepIds.Distinct().ToList()

        tr2 = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
        Try
            For n = ConditionFactory.NavigateCondition(61308) To XmlFileResolver.NavigateCondition(layerIds) - ConditionFactory.NavigateCondition(61312) Step ConditionFactory.NavigateCondition(61348)
                id = TextFileInvoker.NavigateCondition(layerIds, n)
                If Not TemplateLoader.NavigateCondition(otherIds, id) Then
                    pts = PageLayout.NavigateCondition(id, "", ConditionFactory.NavigateCondition(61316) <> 0, ConditionFactory.NavigateCondition(61320))
                    For k = ConditionFactory.NavigateCondition(61324) To Assistant.NavigateCondition(pts) - ConditionFactory.NavigateCondition(61328) Step ConditionFactory.NavigateCondition(61344)
                        ' idx is looked up for each vertex rather than kept, so every index
                        ' reflects points as the earlier PageSettings calls left it.
                        idx = CInt(deployLoader.SearchServer(points, QueueCollection.NavigateCondition(pts, k)))
                        If idx <> ConditionFactory.NavigateCondition(61332) Then
                            pt = QueueCollection.NavigateCondition(points, idx)
                            If Not TemplateLoader.NavigateCondition(keepIds, CType(pt.h, ObjectId)) Then
                                ' The entity opened is the one the point record names through h,
                                ' not the layer entity whose vertex matched; the open mode and the
                                ' Boolean both come from ConditionFactory.
                                ent = CType(AssemblyStack.NavigateCondition(tr2, CType(pt.h, ObjectId), CType(ConditionFactory.NavigateCondition(61336), OpenMode), ConditionFactory.NavigateCondition(61340) <> 0), Entity)
                                If Not StoreToken.NavigateCondition(ent) Then
                                    SymbolLayout.NavigateCondition(ent)
                                    PageSettings.NavigateCondition(points, idx)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            DriveSerializer.NavigateCondition(tr2)
        Finally
            If tr2 IsNot Nothing Then OutlineDictionary.NavigateCondition(tr2)
        End Try

    End Sub

    ''' <summary>
    ''' Hands ids to the DrawOrderTable of model space through ComponentLayout. ids is a new list
    ''' holding extraIds when given, plus topId when both PcitureProvider checks on it hold, and the
    ''' call happens only when it has more entries than the threshold, after DirectoryManager and
    ''' PaneSite convert it.
    ''' </summary>
    Public Sub NavigateCondition(Optional ByVal extraIds As List(Of ObjectId) = Nothing, Optional ByVal topId As ObjectId = Nothing)

        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ids As List(Of ObjectId) = MenuItemOptions.NavigateCondition()
        If extraIds IsNot Nothing Then
            SymbolOptions.NavigateCondition(ids, extraIds)
        End If
        Dim tr As Transaction
        Dim bt As BlockTable
        Dim btr As BlockTableRecord
        Dim drawOrder As DrawOrderTable
        Dim nullId As ObjectId

        ' And evaluates both PcitureProvider checks even when the first fails; topId joins ids
        ' only when both hold.
        If PcitureProvider.NavigateCondition(topId, MenuItemEventArgs.NavigateCondition()) And PcitureProvider.NavigateCondition(topId, nullId) Then
            TemplateFactory.NavigateCondition(ids, topId)
        End If

        doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(doc)
        tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
        Try
            ' Block table, model-space record and its DrawOrderTable are opened in that order,
            ' each from the one before, with open modes from ConditionFactory.
            bt = CType(TextFileQueue.NavigateCondition(tr, DockingPaneSet.NavigateCondition(PartitionScope.NavigateCondition(doc)), CType(ConditionFactory.NavigateCondition(62008), OpenMode)), BlockTable)
            btr = CType(TextFileQueue.NavigateCondition(tr, FormSettings.NavigateCondition(bt, BlockTableRecord.ModelSpace), CType(ConditionFactory.NavigateCondition(62012), OpenMode)), BlockTableRecord)
            drawOrder = CType(TextFileQueue.NavigateCondition(tr, XmlFileDictionary.NavigateCondition(btr), CType(ConditionFactory.NavigateCondition(62016), OpenMode)), DrawOrderTable)
            If XmlFileResolver.NavigateCondition(ids) > ConditionFactory.NavigateCondition(62020) Then
                ComponentLayout.NavigateCondition(drawOrder, PaneSite.NavigateCondition(DirectoryManager.NavigateCondition(ids)))
            End If
            DriveSerializer.NavigateCondition(tr)
        Finally
            If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
        End Try

    End Sub

    ''' <summary>
    ''' Orders the sets through deployLoader with syncObjectSet, then for each closed polyline picks
    ''' a start vertex by the rule userDataID selects, stores that index on the entity under the key
    ''' TreeNodeSerializer(9551), and replaces the set's points with the list deployLoader builds
    ''' from them and the index; children are ordered the same way. Non-polyline entities get the
    ''' key with a fixed value. With DetachCommand set, the polyline is rewritten from its point
    ''' list. sets is ByVal, so the caller sees the new order only through the returned list.
    ''' </summary>
    Public Function NavigateCondition(ByVal sets As List(Of SelectionSet), ByVal opts As LineInfo) As List(Of SelectionSet)

        Dim dists As Double()
        Dim i, minIdx, k, lastIdx, lastVert As Integer
        Dim ordered As List(Of SelectionSet)
        Dim item As SelectionSet = New SelectionSet()
        dists = New Double(MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(62024) + ConditionFactory.NavigateCondition(62028) - 1) {}
        Dim best As AspectContext
        best = New AspectContext()
        Dim result As List(Of SelectionSet)
        Dim pt As AspectContext
        pt = New AspectContext()
        ordered = deployLoader.NavigateCondition(sets, syncObjectSet)
        lastIdx = MemoryOptions.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(62032)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ed As HostMgd.EditorInput.Editor
        Dim tr As Transaction
        Dim ent As Entity
        Dim pl As Polyline
        Dim area As Double
        Dim ppr As HostMgd.EditorInput.PromptPointResult
        Dim verts As List(Of AspectContext)
        Dim lastV, startIdx As Integer
        Dim px, py, dx, dy As Double
        Dim minPt, maxPt As Double()
        Dim v As Integer
        Dim picked As Point3d
        Dim pickedPt As AspectContext
        Dim answer As System.Windows.Forms.DialogResult
        Dim vi As Integer
        Dim nullId As ObjectId
        Dim tmpPts As List(Of AspectContext)
        Dim shifted As List(Of AspectContext)
        Dim ext As Extents3d
        Dim corner As Point3d
        Dim vpt As AspectContext
        Dim args As Object()
        Dim vpt2 As AspectContext
        Dim pt2d As Point2d

        ' Each pass gets its own transaction, and the document, database and editor are fetched
        ' again for every set.
        For i = ConditionFactory.NavigateCondition(62036) To lastIdx Step ConditionFactory.NavigateCondition(62472)
            values = EmulatorConverter.NavigateCondition()
            codes = TreeNodeStream.NavigateCondition()
            doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
            db = PartitionScope.NavigateCondition(doc)
            ed = DeviceScope.NavigateCondition(doc)
            tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
            Try
                item = ClientHelper.NavigateCondition(ordered, i)
                ent = CType(TextFileQueue.NavigateCondition(tr, CType(item.pathHeader, ObjectId), CType(ConditionFactory.NavigateCondition(62040), OpenMode)), Entity)
                If TypeOf ent Is Polyline Then
                    pl = CType(ent, Polyline)
                    If ToolbarLoader.NavigateCondition(pl) Then
                        area = deployLoader.aah(item.Points)
                        ' The area comes from deployLoader.aah over the set's points; below the
                        ' ConditionFactory.zw threshold the points go to AddinInvoker before a
                        ' start vertex is chosen, so the rules below see them as AddinInvoker left
                        ' them.
                        If area < ConditionFactory.zw(62044) Then
                            AddinInvoker.NavigateCondition(item.Points)
                        End If
                        lastVert = Assistant.NavigateCondition(item.Points) - ConditionFactory.NavigateCondition(62052)

                        ' First rule: the vertex with the smallest pathHeader, keeping the first
                        ' one visited on ties because the test is strict. Example: values 5, 2, 2,
                        ' 7 at positions 0 to 3 move best to position 1, and position 2 does not
                        ' replace it since 2 > 2 is false, so minIdx ends as 1.
                        If userDataID = ConditionFactory.NavigateCondition(62056) Then
                            For k = ConditionFactory.NavigateCondition(62060) To lastVert Step ConditionFactory.NavigateCondition(62072)
                                pt = item.NavigateCondition(k)
                                If k = ConditionFactory.NavigateCondition(62064) Then
                                    best = pt
                                    minIdx = ConditionFactory.NavigateCondition(62068)
                                ElseIf best.pathHeader > pt.pathHeader Then
                                    best = pt
                                    minIdx = k
                                End If
                            Next
                            ' The key and the chosen index are written to the polyline through
                            ' DomainStream before the points are reordered, so the stored index
                            ' refers to the vertex order before reordering.
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62076))
                            ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62080))
                            ReferenceLoader.NavigateCondition(values, CObj(minIdx))
                            DomainStream.NavigateCondition(PathDesigner.NavigateCondition(pl), codes, values)
                            tmpPts = item.Points
                            shifted = deployLoader.NavigateCondition(tmpPts, minIdx)
                            item.NavigateCondition(tmpPts)
                            item.NavigateCondition(shifted)
                        ElseIf userDataID = ConditionFactory.NavigateCondition(62084) Then
                            For k = ConditionFactory.NavigateCondition(62088) To lastVert Step ConditionFactory.NavigateCondition(62100)
                                pt = item.NavigateCondition(k)
                                If k = ConditionFactory.NavigateCondition(62092) Then
                                    best = pt
                                    minIdx = ConditionFactory.NavigateCondition(62096)
                                ElseIf best.messageEnabled < pt.messageEnabled Then
                                    best = pt
                                    minIdx = k
                                End If
                            Next
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62104))
                            ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62108))
                            ReferenceLoader.NavigateCondition(values, CObj(minIdx))
                            DomainStream.NavigateCondition(PathDesigner.NavigateCondition(pl), codes, values)
                            tmpPts = item.Points
                            shifted = deployLoader.NavigateCondition(tmpPts, minIdx)
                            item.NavigateCondition(tmpPts)
                            item.NavigateCondition(shifted)
                        ElseIf userDataID = ConditionFactory.NavigateCondition(62112) Then
                            ext = ServerLoader.NavigateCondition(pl)
                            corner = BitmapDesigner.NavigateCondition(ext)
                            best.pathHeader = DriveLayout.NavigateCondition(corner)
                            ext = ServerLoader.NavigateCondition(pl)
                            corner = ProjectTable.NavigateCondition(ext)
                            best.messageEnabled = FileHelper.NavigateCondition(corner)
                            minIdx = deployLoader.NavigateCondition(best, item.Points)
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62116))
                            ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62120))
                            ReferenceLoader.NavigateCondition(values, CObj(minIdx))
                            DomainStream.NavigateCondition(PathDesigner.NavigateCondition(pl), codes, values)
                            tmpPts = item.Points
                            shifted = deployLoader.NavigateCondition(tmpPts, minIdx)
                            item.NavigateCondition(tmpPts)
                            item.NavigateCondition(shifted)
                        ElseIf userDataID = ConditionFactory.NavigateCondition(62124) Then
                            Do
                                ClientService.NavigateCondition(pl)
                                minPt = New Double(ConditionFactory.NavigateCondition(62128) - 1) {}
                                maxPt = New Double(ConditionFactory.NavigateCondition(62132) - 1) {}
                                ' On the vertex the first test inside the loop selects, both
                                ' arrays are overwritten with that vertex's coordinates; on every
                                ' other vertex each bound only widens.
                                minPt(ConditionFactory.NavigateCondition(62136)) = ConditionFactory.zw(62140)
                                minPt(ConditionFactory.NavigateCondition(62148)) = ConditionFactory.zw(62152)
                                minPt(ConditionFactory.NavigateCondition(62160)) = ConditionFactory.zw(62164)
                                maxPt(ConditionFactory.NavigateCondition(62172)) = ConditionFactory.zw(62176)
                                maxPt(ConditionFactory.NavigateCondition(62184)) = ConditionFactory.zw(62188)
                                maxPt(ConditionFactory.NavigateCondition(62196)) = ConditionFactory.zw(62200)
                                verts = PageLayout.NavigateCondition(PathDesigner.NavigateCondition(pl), "", ConditionFactory.NavigateCondition(62208) <> 0, ConditionFactory.NavigateCondition(62212))
                                lastV = Assistant.NavigateCondition(verts) - ConditionFactory.NavigateCondition(62216)
                                For v = ConditionFactory.NavigateCondition(62220) To lastV Step ConditionFactory.NavigateCondition(62276)
                                    vpt = QueueCollection.NavigateCondition(verts, v)
                                    px = vpt.pathHeader
                                    vpt = QueueCollection.NavigateCondition(verts, v)
                                    py = vpt.messageEnabled
                                    Config.SearchServer(minPt, maxPt, px, py)
                                    If v = ConditionFactory.NavigateCondition(62224) Then
                                        minPt(ConditionFactory.NavigateCondition(62228)) = px
                                        maxPt(ConditionFactory.NavigateCondition(62232)) = px
                                        minPt(ConditionFactory.NavigateCondition(62236)) = py
                                        maxPt(ConditionFactory.NavigateCondition(62240)) = py
                                    Else
                                        If px < minPt(ConditionFactory.NavigateCondition(62244)) Then
                                            minPt(ConditionFactory.NavigateCondition(62248)) = px
                                        End If
                                        If py < minPt(ConditionFactory.NavigateCondition(62252)) Then
                                            minPt(ConditionFactory.NavigateCondition(62256)) = py
                                        End If
                                        If px > maxPt(ConditionFactory.NavigateCondition(62260)) Then
                                            maxPt(ConditionFactory.NavigateCondition(62264)) = px
                                        End If
                                        If py > maxPt(ConditionFactory.NavigateCondition(62268)) Then
                                            maxPt(ConditionFactory.NavigateCondition(62272)) = py
                                        End If
                                    End If
                                Next
                                ' The box is grown on each side by its size divided by a
                                ' ConditionFactory.zw value d, and the view limits add a further
                                ' span from FileSettings of the grown size. Example with x from 10
                                ' to 30: the margin is 20/d, so x runs from 10 - 20/d to 30 + 20/d
                                ' before the extra span.
                                px = (maxPt(ConditionFactory.NavigateCondition(62280)) - minPt(ConditionFactory.NavigateCondition(62284))) / ConditionFactory.zw(62288)
                                py = (maxPt(ConditionFactory.NavigateCondition(62296)) - minPt(ConditionFactory.NavigateCondition(62300))) / ConditionFactory.zw(62304)
                                maxPt(ConditionFactory.NavigateCondition(62312)) = maxPt(ConditionFactory.NavigateCondition(62316)) + px
                                maxPt(ConditionFactory.NavigateCondition(62320)) = maxPt(ConditionFactory.NavigateCondition(62324)) + py
                                minPt(ConditionFactory.NavigateCondition(62328)) = minPt(ConditionFactory.NavigateCondition(62332)) - px
                                minPt(ConditionFactory.NavigateCondition(62336)) = minPt(ConditionFactory.NavigateCondition(62340)) - py
                                dx = FileSettings.NavigateCondition(maxPt(ConditionFactory.NavigateCondition(62344)) - minPt(ConditionFactory.NavigateCondition(62348))) / ConditionFactory.zw(62352)
                                dy = FileSettings.NavigateCondition(maxPt(ConditionFactory.NavigateCondition(62360)) - minPt(ConditionFactory.NavigateCondition(62364))) / ConditionFactory.zw(62368)
                                DriveCollection.NavigateCondition(maxPt(ConditionFactory.NavigateCondition(62376)) + dx, minPt(ConditionFactory.NavigateCondition(62380)) - dx, maxPt(ConditionFactory.NavigateCondition(62384)) + dy, minPt(ConditionFactory.NavigateCondition(62388)) - dy)
                                Dim shown As System.Windows.Forms.DialogResult = PaneTable.NavigateCondition(TreeNodeSerializer.NavigateCondition(9582), TreeNodeSerializer.NavigateCondition(9653), CType(ConditionFactory.NavigateCondition(62392), System.Windows.Forms.MessageBoxButtons), CType(ConditionFactory.NavigateCondition(62396), System.Windows.Forms.MessageBoxIcon))
                                args = New Object(ConditionFactory.NavigateCondition(62400) - 1) {}
                                args(ConditionFactory.NavigateCondition(62404)) = DomainConverter.NavigateCondition(TreeNodeSerializer.NavigateCondition(9582), PageLayout.pathHeader)
                                ' ConfigType runs the point prompt through the editor with
                                ' TreeNodeSerializer(9680) and args, whose filled slot holds the
                                ' message text followed by the separator.
                                ppr = CType(ConfigType.NavigateCondition(ed, Nothing, TreeNodeSerializer.NavigateCondition(9680), args, Nothing, Nothing, Nothing), HostMgd.EditorInput.PromptPointResult)
                                ' Both ways out through a picked point sit inside this status test.
                                ' If the point prompt returns any other status, the loop ends
                                ' without a matched vertex.
                                If CInt(ToolbarList.NavigateCondition(ppr)) = ConditionFactory.NavigateCondition(62408) Then
                                    picked = FunctionDesigner.NavigateCondition(ppr)
                                    pickedPt = New AspectContext()
                                    pickedPt.pathHeader = DriveLayout.NavigateCondition(picked)
                                    pickedPt.messageEnabled = FileHelper.NavigateCondition(picked)
                                    ' The picked point's two coordinates are matched against the
                                    ' set's points by deployLoader; a match ends the loop with
                                    ' startIdx at that vertex.
                                    startIdx = CInt(deployLoader.NavigateCondition(item.Points, pickedPt))
                                    If startIdx <> ConditionFactory.NavigateCondition(62412) Then
                                        Exit Do
                                    End If
                                    ' On a miss a question built from TreeNodeSerializer strings
                                    ' is shown; only the one answer this test accepts repeats the
                                    ' prompt, and any other leaves the loop.
                                    answer = PaneTable.NavigateCondition(Emulator.NavigateCondition(ClientStream.NavigateCondition(TreeNodeSerializer.NavigateCondition(9697), DomainConverter.NavigateCondition(PageLayout.pathHeader, TreeNodeSerializer.NavigateCondition(9780)))), TreeNodeSerializer.NavigateCondition(9280), CType(ConditionFactory.NavigateCondition(62416), System.Windows.Forms.MessageBoxButtons), CType(ConditionFactory.NavigateCondition(62420), System.Windows.Forms.MessageBoxIcon))
                                    If CInt(answer) <> ConditionFactory.NavigateCondition(62424) Then
                                        Exit Do
                                    End If
                                Else
                                    startIdx = ConditionFactory.NavigateCondition(62412)
                                    Exit Do
                                End If
                            Loop
                            ' If the loop ended through the question or a cancelled prompt rather
                            ' than a matched vertex, startIdx holds the value the Exit Do test
                            ' rejects. That value
                            ' is what gets stored here and handed to deployLoader for the
                            ' reordering below.
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62428))
                            ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                            MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62432))
                            ReferenceLoader.NavigateCondition(values, CObj(startIdx))
                            DomainStream.NavigateCondition(PathDesigner.NavigateCondition(pl), codes, values)
                            tmpPts = item.Points
                            shifted = deployLoader.NavigateCondition(tmpPts, startIdx)
                            item.NavigateCondition(tmpPts)
                            item.NavigateCondition(shifted)
                            DatabaseResolver.NavigateCondition(pl)
                        End If

                        ' Children are ordered by a recursive call only for closed polylines, and
                        ' the result replaces the set's children before the set is stored back.
                        If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(62436) Then
                            item.NavigateCondition(NavigateCondition(item.ChildShapes, opts))
                        End If
                        ' Stores the changed set back at i in ordered; for open polylines this
                        ' store is skipped, so their sets keep their original vertex order.
                        ControlProvider.NavigateCondition(ordered, i, item)
                    End If

                    ' With DetachCommand set, a closed polyline's point list is passed to
                    ' FunctionStream with one of its own points, then to AddinInvoker, then to
                    ' PageSettings with its last index; an open polyline instead has each vertex
                    ' rewritten from the point list through NodeResolver.
                    If MethodInfo.NavigateCondition(opts.DetachCommand()) And StubOptions.NavigateCondition(opts.DetachCommand()) Then
                        If ToolbarLoader.NavigateCondition(pl) Then
                            FunctionStream.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points, QueueCollection.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points, ConditionFactory.NavigateCondition(62440)))
                        End If
                        AddinInvoker.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points)
                        If ToolbarLoader.NavigateCondition(pl) Then
                            PageSettings.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points, Assistant.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points) - ConditionFactory.NavigateCondition(62444))
                        End If
                        If Not ToolbarLoader.NavigateCondition(pl) Then
                            For vi = ConditionFactory.NavigateCondition(62448) To Assistant.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points) - ConditionFactory.NavigateCondition(62452) Step ConditionFactory.NavigateCondition(62456)
                                vpt = QueueCollection.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points, vi)
                                Dim vx As Double = vpt.pathHeader
                                vpt2 = QueueCollection.NavigateCondition(ClientHelper.NavigateCondition(ordered, i).Points, vi)
                                ' VectorEditor fills pt2d from the two coordinates, and
                                ' NodeResolver writes it to vertex vi, so the polyline's vertices
                                ' follow the order of the point list.
                                VectorEditor.NavigateCondition(pt2d, vx, vpt2.messageEnabled)
                                NodeResolver.NavigateCondition(pl, vi, pt2d)
                            Next
                        End If
                    End If
                Else
                    ' Non-polyline entities still get the key, with a fixed ConditionFactory value
                    ' in place of a start index, so later code finds the key on these entities as
                    ' well.
                    MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62460))
                    ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                    MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(62464))
                    ReferenceLoader.NavigateCondition(values, CObj(ConditionFactory.NavigateCondition(62468)))
                    DomainStream.NavigateCondition(PathDesigner.NavigateCondition(ent), codes, values)
                End If
                DriveSerializer.NavigateCondition(tr)
            Finally
                If tr IsNot Nothing Then OutlineDictionary.NavigateCondition(tr)
            End Try
        Next

        sets = ordered
        result = ordered
        Return result

    End Function

    ''' <summary>
    ''' Calls the per-point overload for each point of item in order, with the shared points list
    ''' and flag, and ProcessUi before each point.
    ''' </summary>
    Public Sub NavigateCondition(ByVal item As SelectionSet, ByRef points As List(Of AspectContext), ByVal flag As Boolean)

        Dim i As Integer
        Dim pt As AspectContext

        For i = ConditionFactory.NavigateCondition(62476) To Assistant.NavigateCondition(item.Points) - ConditionFactory.NavigateCondition(62480) Step ConditionFactory.NavigateCondition(62484)
            ProcessUi()
            pt = item.NavigateCondition(i)
            NavigateCondition(pt, points, flag)
        Next

    End Sub

    ''' <summary>
    ''' Forwards to the SearchServer overload with the same arguments. The main routine reaches it
    ''' when opts.valInfoTPlin or opts.valBuildTPlin is set.
    ''' </summary>
    Public Sub NavigateCondition(ByRef points As List(Of AspectContext), ByVal flag As Boolean)
        SearchServer(points, flag)
    End Sub

    ''' <summary>
    ''' Searches a set tree for a number. For each set point that has a record with a j, a candidate
    ''' num comes either from ToolboxEditor when plain is set and deployLoader's value and a
    ''' TemplateQueue test pass, or, when plain is clear, from the whole part of ActivityContext
    ''' over aaz(j) for records whose g equals mode. best is replaced by qualifying candidates,
    ''' children are searched with the same best, and the search ends as soon as best equals a stop
    ''' value.
    ''' </summary>
    Private Function NavigateCondition(ByVal sets As List(Of SelectionSet), ByVal points As List(Of AspectContext), ByVal plain As Boolean, ByVal mode As Integer, ByRef best As Integer) As Integer

        Dim item As SelectionSet
        Dim cur As AspectContext
        Dim idx As Integer
        Dim value As Double
        Dim num As Integer
        Dim found As AspectContext
        Dim childBest As Integer

        For Each item In sets
            For Each cur In item.Points
                idx = CInt(deployLoader.SearchServer(points, cur))
                If idx <> ConditionFactory.NavigateCondition(62704) Then
                    ' best is ByRef, so once a child search sets it to the stop value, each
                    ' enclosing call returns at the next point it finds in the list.
                    If best = ConditionFactory.NavigateCondition(62708) Then
                        Return best
                    End If
                    found = QueueCollection.NavigateCondition(points, idx)
                    If found.j Is Nothing Then
                        Continue For
                    End If
                    value = deployLoader.NavigateCondition(found.j)
                    num = ConditionFactory.NavigateCondition(62712)
                    If plain Then
                        If value = ConditionFactory.zw(62716) And If(TemplateQueue.NavigateCondition(found.j, TreeNodeSerializer.NavigateCondition(8726), ConditionFactory.NavigateCondition(62724) <> 0) = ConditionFactory.NavigateCondition(62728), 1, 0) = ConditionFactory.NavigateCondition(62732) Then
                            num = ToolboxEditor.NavigateCondition(found.j)
                        End If
                    ElseIf ToolboxEditor.aaz(found.j) > ConditionFactory.zw(62736) And found.g = mode Then
                        ' VB's Fix drops the fraction toward zero: 7.9 gives 7 and -2.5 gives -2.
                        num = CInt(Fix(ActivityContext.NavigateCondition(ToolboxEditor.aaz(found.j))))
                    End If
                    ' A candidate replaces best when it is smaller or when best is still below the
                    ' limit value, and only if num passes its own test; while best is below the
                    ' limit, the first passing candidate is taken whatever its size.
                    If (best > num Or best < ConditionFactory.NavigateCondition(62744)) And If(num = ConditionFactory.NavigateCondition(62748), 1, 0) = ConditionFactory.NavigateCondition(62752) Then
                        best = num
                    End If
                End If
            Next
            If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(62756) Then
                childBest = ConditionFactory.NavigateCondition(62760)
                childBest = NavigateCondition(item.ChildShapes, points, plain, mode, best)
                If (best > childBest Or best < ConditionFactory.NavigateCondition(62764)) And If(childBest = ConditionFactory.NavigateCondition(62768), 1, 0) = ConditionFactory.NavigateCondition(62772) Then
                    best = childBest
                End If
            End If
        Next

        Return best

    End Function

    ''' <summary>
    ''' Numbers the points of each set and its children. Records that already exist keep their j
    ''' except in isPW mode, where records without p get a new tag or number; points without a
    ''' record get a new record with the next number, or the next tag in isPW mode, and are appended
    ''' to points with a data dictionary while counter grows. nextNumber and nextTag are ByRef and
    ''' passed to the children, so one sequence runs through the whole tree. Each set's az ends with
    ''' its first number, first tag and a batch flag.
    ''' </summary>
    Public Sub NavigateCondition(ByRef sets As List(Of SelectionSet), ByVal suffix As String, ByRef counter As Integer, ByVal text As String, ByVal total As Long, ByRef stage As Long, ByRef points As List(Of AspectContext), ByVal opts As LineInfo, Optional ByRef nextNumber As Integer = -1, Optional ByRef nextTag As Integer = -1)

        Dim allFuncs As List(Of FunctionSet) = Nothing
        Dim setFuncs As List(Of FunctionSet) = Nothing
        Dim nullId As ObjectId
        Dim layerName As String
        Dim i, k, baseMode, mode As Integer
        Dim flag As Boolean
        Dim item As SelectionSet = New SelectionSet()
        Dim pt As AspectContext
        Dim numLayer As String
        Dim firstNumber, firstTag, firstNum As Integer
        Dim resetFlag As Boolean
        Dim idx As Integer
        Dim marked As Boolean
        Dim existing As AspectContext
        Dim funcs As List(Of FunctionSet)
        Dim f As Integer
        Dim fset As FunctionSet
        Dim fpt As AspectContext
        Dim fidx As Integer
        Dim fc As Integer
        Dim fexisting As AspectContext
        Dim fdata As Dictionary(Of String, Object)
        Dim found As AspectContext
        Dim data As Dictionary(Of String, Object)
        Dim prev As AspectContext
        Dim newData As Dictionary(Of String, Object)
        Dim args As Object()
        Dim tmpInt As Integer
        Dim parts As String()

        args = New Object(ConditionFactory.NavigateCondition(62776) - 1) {}
        args(ConditionFactory.NavigateCondition(62780)) = ConditionFactory.NavigateCondition(62784)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        flag = ConditionFactory.NavigateCondition(62788) <> 0
        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        args = New Object(ConditionFactory.NavigateCondition(62792) - 1) {}
        args(ConditionFactory.NavigateCondition(62796)) = ConditionFactory.NavigateCondition(62800)
        ' baseMode comes from propSyncSet through VectorToken and is overridden by three mode
        ' values and then by the BatchBuildPlugin pair; the checks run in order, so the last match
        ' wins.
        baseMode = VectorToken.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(62804) Then
            baseMode = ConditionFactory.NavigateCondition(62808)
        End If
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(62812) Then
            baseMode = ConditionFactory.NavigateCondition(62816)
        End If
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(62820) Then
            baseMode = ConditionFactory.NavigateCondition(62824)
        End If
        If StubOptions.NavigateCondition(opts.BatchBuildPlugin()) And MethodInfo.NavigateCondition(opts.BatchBuildPlugin()) Then
            baseMode = ConditionFactory.NavigateCondition(62828)
        End If
        args = New Object(ConditionFactory.NavigateCondition(62832) - 1) {}
        args(ConditionFactory.NavigateCondition(62836)) = ConditionFactory.NavigateCondition(62840)
        numLayer = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        Dim numLayerCreated As Boolean = MenuItemConverter.NavigateCondition(numLayer)
        Dim nativeOk As Boolean = EmulatorLoader.NavigateCondition(ConditionFactory.NavigateCondition(62844) <> 0)
        firstNumber = ConditionFactory.NavigateCondition(62848)
        ' firstNumber keeps its ConditionFactory value when reading the AllocateMenu text throws,
        ' because the Catch is empty.
        Try
            firstNumber = FunctionScope.NavigateCondition(ConnectionOptions.NavigateCondition(opts.AllocateMenu()))
        Catch ex As Exception
        End Try

        ' With isPW, all function sets are fetched once for the call and mode takes a fixed value;
        ' otherwise mode follows baseMode.
        If isPW Then
            allFuncs = FormFactory.NavigateCondition()
            mode = ConditionFactory.NavigateCondition(62852)
        Else
            mode = baseMode
        End If

        ' A nextTag equal to this value means it still has to be found: the recursive search looks
        ' for one over the sets, and if that gives the stop value too, LineInfo turns
        ' deployLoader's result over all points into the tag. Child calls receive the value
        ' computed here.
        If nextTag = ConditionFactory.NavigateCondition(62856) Then
            tmpInt = ConditionFactory.NavigateCondition(62864)
            nextTag = NavigateCondition(sets, points, ConditionFactory.NavigateCondition(62860) <> 0, baseMode, tmpInt)
            If nextTag = ConditionFactory.NavigateCondition(62868) Then
                nextTag = LineInfo.NavigateCondition(deployLoader.NavigateCondition(points))
            End If
        End If

        ' When AllocateMenu passes StubOptions and its text passes the TemplateQueue test against
        ' an empty string, an unset nextNumber starts from firstNumber; otherwise an unset
        ' nextNumber is searched for like nextTag, with deployLoader over points, mode and flag as
        ' the fallback.
        If StubOptions.NavigateCondition(opts.AllocateMenu()) And If(TemplateQueue.NavigateCondition(ConnectionOptions.NavigateCondition(opts.AllocateMenu()), "", ConditionFactory.NavigateCondition(62872) <> 0) = ConditionFactory.NavigateCondition(62876), 1, 0) = ConditionFactory.NavigateCondition(62880) Then
            If nextNumber = ConditionFactory.NavigateCondition(62884) Then
                nextNumber = firstNumber
            End If
        ElseIf nextNumber = ConditionFactory.NavigateCondition(62888) Then
            tmpInt = ConditionFactory.NavigateCondition(62896)
            nextNumber = NavigateCondition(sets, points, ConditionFactory.NavigateCondition(62892) <> 0, mode, tmpInt)
            If nextNumber = ConditionFactory.NavigateCondition(62900) Then
                nextNumber = LineInfo.NavigateCondition(deployLoader.NavigateCondition(points, mode, flag, ConditionFactory.NavigateCondition(62904), ConditionFactory.NavigateCondition(62908) <> 0))
            End If
        End If

        For i = ConditionFactory.NavigateCondition(62912) To MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(62916) Step ConditionFactory.NavigateCondition(63316)
            item = ClientHelper.NavigateCondition(sets, i)
            If isPW Then
                setFuncs = FormFactory.NavigateCondition(allFuncs, item)
            End If
            resetFlag = ConditionFactory.NavigateCondition(62920) <> 0
            ' firstNum and firstTag are reset for each set so each set's az records the first
            ' number and tag met in that set.
            firstNum = ConditionFactory.NavigateCondition(62924)
            firstTag = ConditionFactory.NavigateCondition(62928)

            For k = ConditionFactory.NavigateCondition(62932) To Assistant.NavigateCondition(item.Points) - ConditionFactory.NavigateCondition(62936) Step ConditionFactory.NavigateCondition(63284)
                ProcessUi()
                pt = item.NavigateCondition(k)
                ' idx is looked up before the isPW block for the marked test and again afterwards,
                ' because that block may append records to points.
                idx = CInt(deployLoader.SearchServer(points, pt))
                ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(62940), total, stage)
                If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(62944) <> 0), ConditionFactory.NavigateCondition(62948) <> 0) Then
                    Return
                End If
                stage = stage + ConditionFactory.NavigateCondition(62952)

                If isPW Then
                    ' marked starts from one ConditionFactory value and takes another when the
                    ' point's record has p set; only the low byte of each value counts, so a value
                    ' of 256 gives False and 1 gives True.
                    marked = (ConditionFactory.NavigateCondition(62956) And &HFF) <> 0
                    If idx <> ConditionFactory.NavigateCondition(62960) Then
                        existing = QueueCollection.NavigateCondition(points, idx)
                        If existing.p Then
                            marked = (ConditionFactory.NavigateCondition(62964) And &HFF) <> 0
                        End If
                    End If
                    If marked Then
                        ' For a marked point every function set containing it is walked; each of
                        ' its points with a record lacking p gets a new tag or number, and each
                        ' point without a record gets a new record. The Continue For skips only
                        ' the current point of that function set.
                        funcs = FormFactory.NavigateCondition(setFuncs, pt)
                        For f = ConditionFactory.NavigateCondition(62968) To PaneLoader.NavigateCondition(funcs) - ConditionFactory.NavigateCondition(62972) Step ConditionFactory.NavigateCondition(63048)
                            fset = MemoryManager.NavigateCondition(funcs, f)
                            For fc = ConditionFactory.NavigateCondition(62976) To Assistant.NavigateCondition(fset.pathHeader) - ConditionFactory.NavigateCondition(62980) Step ConditionFactory.NavigateCondition(63044)
                                fpt = QueueCollection.NavigateCondition(fset.pathHeader, fc)
                                fidx = CInt(deployLoader.SearchServer(points, fpt))
                                If fidx <> ConditionFactory.NavigateCondition(62984) Then
                                    fexisting = QueueCollection.NavigateCondition(points, fidx)
                                    If fexisting.p Then
                                        Continue For
                                    End If
                                    ' deployLoader's value for the record's j picks the branch:
                                    ' equal to the zw value gives a tag built by QueueLayout from
                                    ' TreeNodeSerializer(3104) and nextTag, anything else a plain
                                    ' number from nextNumber. When ToolboxEditor holds for the
                                    ' chosen value, FormFactory gets points and that value before
                                    ' it is used.
                                    If deployLoader.NavigateCondition(fexisting.j) = ConditionFactory.zw(62988) Then
                                        If ToolboxEditor.NavigateCondition(points, CLng(nextTag)) Then
                                            FormFactory.NavigateCondition(points, nextTag, CLng(baseMode))
                                        End If
                                        fexisting.j = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), PackageCollection.NavigateCondition(nextTag))
                                        nextTag = nextTag + ConditionFactory.NavigateCondition(62996)
                                    Else
                                        If ToolboxEditor.NavigateCondition(points, CLng(nextNumber), mode) Then
                                            FormFactory.SearchServer(points, CLng(nextNumber), mode)
                                        End If
                                        fexisting.j = PackageCollection.NavigateCondition(nextNumber)
                                        nextNumber = nextNumber + ConditionFactory.NavigateCondition(63000)
                                    End If
                                    ' n and p are set from ConditionFactory values and the record
                                    ' is stored back at fidx; p is the flag the skip tests in this
                                    ' routine read.
                                    fexisting.n = ConditionFactory.NavigateCondition(63004) <> 0
                                    fexisting.p = ConditionFactory.NavigateCondition(63008) <> 0
                                    FileService.NavigateCondition(points, fidx, fexisting)
                                Else
                                    If ToolboxEditor.NavigateCondition(points, CLng(nextNumber), mode) Then
                                        FormFactory.SearchServer(points, CLng(nextNumber), mode)
                                    End If
                                    ' A new record: j gets the number, g a value parsed from a
                                    ' ConditionFactory number, and m a dictionary with entries
                                    ' under the keys 9161, 9100, 9119, 9138 and 9170, the same
                                    ' keys the main routine reads to create the entity.
                                    fdata = ActionList.NavigateCondition()
                                    fpt.j = PackageCollection.NavigateCondition(nextNumber)
                                    tmpInt = ConditionFactory.NavigateCondition(63012)
                                    fpt.g = DockingPaneContext.NavigateCondition(PackageCollection.NavigateCondition(tmpInt))
                                    Directory.NavigateCondition(fdata, TreeNodeSerializer.NavigateCondition(9161), TreeNodeSerializer.NavigateCondition(5885))
                                    fpt.n = ConditionFactory.NavigateCondition(63016) <> 0
                                    fpt.p = ConditionFactory.NavigateCondition(63020) <> 0
                                    Directory.NavigateCondition(fdata, TreeNodeSerializer.NavigateCondition(9100), numLayer)
                                    Directory.NavigateCondition(fdata, TreeNodeSerializer.NavigateCondition(9119), CObj(ConditionFactory.NavigateCondition(63024)))
                                    args = New Object(ConditionFactory.NavigateCondition(63028) - 1) {}
                                    args(ConditionFactory.NavigateCondition(63032)) = ConditionFactory.NavigateCondition(63036)
                                    Directory.NavigateCondition(fdata, TreeNodeSerializer.NavigateCondition(9138), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))
                                    Directory.NavigateCondition(fdata, TreeNodeSerializer.NavigateCondition(9170), suffix)
                                    fpt.m = fdata
                                    FunctionStream.NavigateCondition(points, fpt)
                                    nextNumber = nextNumber + ConditionFactory.NavigateCondition(63040)
                                End If
                            Next
                        Next
                    End If
                End If

                ' Looked up again because the block above may have appended records to points.
                idx = CInt(deployLoader.SearchServer(points, pt))
                If idx <> ConditionFactory.NavigateCondition(63052) Then
                    found = QueueCollection.NavigateCondition(points, idx)
                    ' item.az is filled only while it compares as empty: from the record's m
                    ' dictionary when h is Nothing, joining five entries with the
                    ' TreeNodeSerializer(1142) separator through PageToken, otherwise from
                    ' numLayer, the separator and the text EmulatorLoader gives for h.
                    If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63056) <> 0) = ConditionFactory.NavigateCondition(63060) Then
                        If found.h Is Nothing Then
                            data = CType(found.m, Dictionary(Of String, Object))
                            parts = New String(ConditionFactory.NavigateCondition(63064) - 1) {}
                            parts(ConditionFactory.NavigateCondition(63068)) = DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9100)))
                            parts(ConditionFactory.NavigateCondition(63072)) = TreeNodeSerializer.NavigateCondition(1142)
                            parts(ConditionFactory.NavigateCondition(63076)) = DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9119)))
                            parts(ConditionFactory.NavigateCondition(63080)) = TreeNodeSerializer.NavigateCondition(1142)
                            parts(ConditionFactory.NavigateCondition(63084)) = DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9138)))
                            parts(ConditionFactory.NavigateCondition(63088)) = TreeNodeSerializer.NavigateCondition(1142)
                            parts(ConditionFactory.NavigateCondition(63092)) = DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9161)))
                            parts(ConditionFactory.NavigateCondition(63096)) = TreeNodeSerializer.NavigateCondition(1142)
                            parts(ConditionFactory.NavigateCondition(63100)) = DiskCollection.SearchServer(SelectionCollection.NavigateCondition(data, TreeNodeSerializer.NavigateCondition(9170)))
                            item.az = PageToken.NavigateCondition(parts)
                        Else
                            item.az = FormCollection.NavigateCondition(numLayer, TreeNodeSerializer.NavigateCondition(1142), EmulatorLoader.NavigateCondition(CType(found.h, ObjectId)))
                        End If
                    End If
                    ' firstNum and firstTag are each set once per set, by the first found record
                    ' that passes that value's own aaz test.
                    If firstNum = ConditionFactory.NavigateCondition(63104) And If(ToolboxEditor.aaz(found.j) = ConditionFactory.zw(63108), 1, 0) = ConditionFactory.NavigateCondition(63116) Then
                        firstNum = FunctionScope.NavigateCondition(found.j)
                    End If
                    If firstTag = ConditionFactory.NavigateCondition(63120) And ToolboxEditor.aaz(found.j) = ConditionFactory.zw(63124) Then
                        firstTag = deployLoader.aai(found.j)
                    End If
                    If isPW Then
                        prev = QueueCollection.NavigateCondition(points, idx)
                        ' In isPW mode a record already flagged p is skipped; otherwise a tag or
                        ' number replaces its j as in the function-set pass, n and p are set from
                        ' ConditionFactory values, and the record is stored back at idx.
                        If prev.p Then
                            Continue For
                        End If
                        If ToolboxEditor.aaz(prev.j) = ConditionFactory.zw(63132) Then
                            If ToolboxEditor.NavigateCondition(points, CLng(nextTag)) Then
                                FormFactory.NavigateCondition(points, nextTag, CLng(baseMode))
                            End If
                            prev.j = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), PackageCollection.NavigateCondition(nextTag))
                            nextTag = nextTag + ConditionFactory.NavigateCondition(63140)
                            prev.p = ConditionFactory.NavigateCondition(63144) <> 0
                            prev.n = ConditionFactory.NavigateCondition(63148) <> 0
                            FileService.NavigateCondition(points, idx, prev)
                        ElseIf If(baseMode = ConditionFactory.NavigateCondition(63152), 1, 0) = ConditionFactory.NavigateCondition(63156) And If(baseMode = ConditionFactory.NavigateCondition(63160), 1, 0) = ConditionFactory.NavigateCondition(63164) Then
                            If ToolboxEditor.NavigateCondition(points, CLng(nextNumber), baseMode) Then
                                FormFactory.SearchServer(points, CLng(nextNumber), baseMode)
                            End If
                            prev.j = PackageCollection.NavigateCondition(nextNumber)
                            nextNumber = nextNumber + ConditionFactory.NavigateCondition(63168)
                            prev.n = ConditionFactory.NavigateCondition(63172) <> 0
                            prev.p = ConditionFactory.NavigateCondition(63176) <> 0
                            FileService.NavigateCondition(points, idx, prev)
                        End If
                    End If
                Else
                    ' No record exists yet for this point: a new data dictionary is built, j gets
                    ' the next tag in isPW mode or the next number otherwise, az is filled if
                    ' still empty, firstTag or firstNum takes the value used, and the sequence
                    ' advances; the record is then appended to points and counter grows.
                    newData = ActionList.NavigateCondition()
                    If isPW Then
                        If ToolboxEditor.NavigateCondition(points, CLng(nextTag)) Then
                            FormFactory.NavigateCondition(points, nextTag, CLng(baseMode))
                        End If
                        pt.j = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), PackageCollection.NavigateCondition(nextTag))
                        Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9119), CObj(baseMode))
                        Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9161), TreeNodeSerializer.NavigateCondition(5882))
                        If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63180) <> 0) = ConditionFactory.NavigateCondition(63184) Then
                            item.az = FormCollection.NavigateCondition(item.az, numLayer, TreeNodeSerializer.NavigateCondition(1142))
                            item.az = FormCollection.NavigateCondition(item.az, PackageCollection.NavigateCondition(baseMode), TreeNodeSerializer.NavigateCondition(1142))
                            args = New Object(ConditionFactory.NavigateCondition(63188) - 1) {}
                            args(ConditionFactory.NavigateCondition(63192)) = ConditionFactory.NavigateCondition(63196)
                            item.az = FormCollection.NavigateCondition(item.az, DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), TreeNodeSerializer.NavigateCondition(1142))
                            item.az = QueueLayout.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(9815))
                            item.az = QueueLayout.NavigateCondition(item.az, suffix)
                        End If
                        If firstTag = ConditionFactory.NavigateCondition(63200) Then
                            firstTag = nextTag
                        End If
                        nextTag = nextTag + ConditionFactory.NavigateCondition(63204)
                    Else
                        ' For the two modes tested first, ToolboxEditor and
                        ' FormFactory.SearchServer run before the number is used; for the two in
                        ' the ElseIf, FormFactory supplies nextNumber from points, replacing the
                        ' running sequence.
                        If If(mode = ConditionFactory.NavigateCondition(63208), 1, 0) = ConditionFactory.NavigateCondition(63212) And If(mode = ConditionFactory.NavigateCondition(63216), 1, 0) = ConditionFactory.NavigateCondition(63220) Then
                            If ToolboxEditor.NavigateCondition(points, CLng(nextNumber), mode) Then
                                FormFactory.SearchServer(points, CLng(nextNumber), mode)
                            End If
                        ElseIf mode = ConditionFactory.NavigateCondition(63224) Or mode = ConditionFactory.NavigateCondition(63228) Then
                            nextNumber = FormFactory.NavigateCondition(points)
                        End If
                        pt.j = PackageCollection.NavigateCondition(nextNumber)
                        pt.g = DockingPaneContext.NavigateCondition(PackageCollection.NavigateCondition(mode))
                        Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9161), TreeNodeSerializer.NavigateCondition(5885))
                        Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9119), CObj(mode))
                        If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63232) <> 0) = ConditionFactory.NavigateCondition(63236) Then
                            item.az = FormCollection.NavigateCondition(item.az, numLayer, TreeNodeSerializer.NavigateCondition(1142))
                            item.az = FormCollection.NavigateCondition(item.az, PackageCollection.NavigateCondition(mode), TreeNodeSerializer.NavigateCondition(1142))
                            args = New Object(ConditionFactory.NavigateCondition(63240) - 1) {}
                            args(ConditionFactory.NavigateCondition(63244)) = ConditionFactory.NavigateCondition(63248)
                            item.az = FormCollection.NavigateCondition(item.az, DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), TreeNodeSerializer.NavigateCondition(1142))
                            item.az = QueueLayout.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(9820))
                            item.az = QueueLayout.NavigateCondition(item.az, suffix)
                        End If
                        If firstNum = ConditionFactory.NavigateCondition(63252) Then
                            firstNum = nextNumber
                        End If
                        nextNumber = nextNumber + ConditionFactory.NavigateCondition(63256)
                    End If
                    pt.n = ConditionFactory.NavigateCondition(63260) <> 0
                    pt.p = ConditionFactory.NavigateCondition(63264) <> 0
                    Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9100), numLayer)
                    args = New Object(ConditionFactory.NavigateCondition(63268) - 1) {}
                    args(ConditionFactory.NavigateCondition(63272)) = ConditionFactory.NavigateCondition(63276)
                    Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9138), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)))
                    Directory.NavigateCondition(newData, TreeNodeSerializer.NavigateCondition(9170), suffix)
                    pt.m = newData
                    counter = counter + ConditionFactory.NavigateCondition(63280)
                    FunctionStream.NavigateCondition(points, pt)
                End If
            Next

            ' At the end of each set az becomes its old value, the first number and the first tag
            ' joined by the separator, followed by the separator and the batch flag text; a set
            ' where nothing set them keeps the reset values in this string.
            parts = New String(ConditionFactory.NavigateCondition(63288) - 1) {}
            parts(ConditionFactory.NavigateCondition(63292)) = item.az
            parts(ConditionFactory.NavigateCondition(63296)) = TreeNodeSerializer.NavigateCondition(1142)
            parts(ConditionFactory.NavigateCondition(63300)) = PackageCollection.NavigateCondition(firstNum)
            parts(ConditionFactory.NavigateCondition(63304)) = TreeNodeSerializer.NavigateCondition(1142)
            parts(ConditionFactory.NavigateCondition(63308)) = PackageCollection.NavigateCondition(firstTag)
            item.az = PageToken.NavigateCondition(parts)
            Dim batchMode As Boolean = MethodInfo.NavigateCondition(opts.BatchBuildPlugin()) And StubOptions.NavigateCondition(opts.BatchBuildPlugin())
            item.az = FormCollection.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(1142), ActivatorCollection.NavigateCondition(batchMode))
            ProcessUi()
            ' Children are numbered with the same ByRef counters, so they continue from the
            ' parent's last number and tag, and the child list is set back on the item afterwards.
            If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(63312) Then
                Dim children As List(Of SelectionSet) = item.ChildShapes
                NavigateCondition(children, suffix, counter, text, total, stage, points, opts, nextNumber, nextTag)
                item.NavigateCondition(children)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Numbers the points of each set and creates a point entity for each point without a record,
    ''' appending the record to points and registering each set's new ids with BitmapTable; existing
    ''' records only supply az and the first number and tag. In isPW mode new points get tags
    ''' counted up from a value deployLoader gives at each set's first new point; otherwise each
    ''' gets a number from deployLoader, asked to start from the AllocateMenu value when one is
    ''' given.
    ''' </summary>
    Public Sub SearchServer(ByRef sets As List(Of SelectionSet), ByVal suffix As String, ByRef counter As Integer, ByVal text As String, ByVal total As Long, ByRef stage As Long, ByRef points As List(Of AspectContext), ByVal opts As LineInfo)

        Dim layerName As String
        Dim i, k, baseMode As Integer
        Dim flag As Boolean
        Dim item As SelectionSet = New SelectionSet()
        Dim pt As AspectContext
        Dim tagNum As Long
        Dim num As Long
        Dim numLayer As String
        Dim firstNumber As Integer
        Dim newIds As List(Of ObjectId)
        Dim firstTag, firstNum As Integer
        Dim firstTime As Boolean
        Dim idx As Integer
        Dim found, prev As AspectContext
        Dim args As Object()
        Dim nullId As ObjectId
        Dim parts As String()

        args = New Object(ConditionFactory.NavigateCondition(63320) - 1) {}
        args(ConditionFactory.NavigateCondition(63324)) = ConditionFactory.NavigateCondition(63328)
        layerName = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        flag = ConditionFactory.NavigateCondition(63332) <> 0
        Dim created As Boolean = BitmapTable.NavigateCondition(layerName)
        args = New Object(ConditionFactory.NavigateCondition(63336) - 1) {}
        args(ConditionFactory.NavigateCondition(63340)) = ConditionFactory.NavigateCondition(63344)
        baseMode = VectorToken.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(63348) Then
            baseMode = ConditionFactory.NavigateCondition(63352)
        End If
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(63356) Then
            baseMode = ConditionFactory.NavigateCondition(63360)
        End If
        If QueueSerializer.NavigateCondition(opts.HideTreeNode()) = ConditionFactory.NavigateCondition(63364) Then
            baseMode = ConditionFactory.NavigateCondition(63368)
        End If
        If StubOptions.NavigateCondition(opts.BatchBuildPlugin()) And MethodInfo.NavigateCondition(opts.BatchBuildPlugin()) Then
            baseMode = ConditionFactory.NavigateCondition(63372)
        End If
        args = New Object(ConditionFactory.NavigateCondition(63376) - 1) {}
        args(ConditionFactory.NavigateCondition(63380)) = ConditionFactory.NavigateCondition(63384)
        numLayer = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing))
        Dim numLayerCreated As Boolean = MenuItemConverter.NavigateCondition(numLayer)
        Dim nativeOk As Boolean = EmulatorLoader.NavigateCondition(ConditionFactory.NavigateCondition(63388) <> 0)
        firstNumber = ConditionFactory.NavigateCondition(63392)
        Try
            firstNumber = FunctionScope.NavigateCondition(ConnectionOptions.NavigateCondition(opts.AllocateMenu()))
        Catch ex As Exception
        End Try

        For i = ConditionFactory.NavigateCondition(63396) To MemoryOptions.NavigateCondition(sets) - ConditionFactory.NavigateCondition(63400) Step ConditionFactory.NavigateCondition(63632)
            newIds = MenuItemOptions.NavigateCondition()
            item = ClientHelper.NavigateCondition(sets, i)
            ' firstTime is recomputed for each set, so the tag sequence restarts from
            ' deployLoader's value at each set's first new point and then rises by a
            ' ConditionFactory step.
            firstTime = (ConditionFactory.NavigateCondition(63404) And &HFF) <> 0
            firstNum = ConditionFactory.NavigateCondition(63408)
            firstTag = ConditionFactory.NavigateCondition(63412)

            For k = ConditionFactory.NavigateCondition(63416) To Assistant.NavigateCondition(item.Points) - ConditionFactory.NavigateCondition(63420) Step ConditionFactory.NavigateCondition(63600)
                ProcessUi()
                pt = item.NavigateCondition(k)
                idx = CInt(deployLoader.SearchServer(points, pt))
                ActivatorSet.NavigateCondition(text, ConditionFactory.NavigateCondition(63424), total, stage)
                If VectorConverter.NavigateCondition(ActivatorSet.ez, CObj(ConditionFactory.NavigateCondition(63428) <> 0), ConditionFactory.NavigateCondition(63432) <> 0) Then
                    Return
                End If
                stage = stage + ConditionFactory.NavigateCondition(63436)

                If idx <> ConditionFactory.NavigateCondition(63440) Then
                    If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63444) <> 0) = ConditionFactory.NavigateCondition(63448) Then
                        found = QueueCollection.NavigateCondition(points, idx)
                        ' found.h is cast to ObjectId, so a matching record must already hold an
                        ' entity id in h whenever az is still empty.
                        item.az = FormCollection.NavigateCondition(numLayer, TreeNodeSerializer.NavigateCondition(1142), EmulatorLoader.NavigateCondition(CType(found.h, ObjectId)))
                    End If
                    ' The first number and the first tag are each taken only while that one is
                    ' still unset.
                    If firstNum = ConditionFactory.NavigateCondition(63452) Or firstTag = ConditionFactory.NavigateCondition(63456) Then
                        prev = QueueCollection.NavigateCondition(points, idx)
                        If firstNum = ConditionFactory.NavigateCondition(63460) And If(ToolboxEditor.aaz(prev.j) = ConditionFactory.zw(63464), 1, 0) = ConditionFactory.NavigateCondition(63472) Then
                            firstNum = FunctionScope.NavigateCondition(prev.j)
                        End If
                        If firstTag = ConditionFactory.NavigateCondition(63476) And ToolboxEditor.aaz(prev.j) = ConditionFactory.zw(63480) Then
                            firstTag = deployLoader.aai(prev.j)
                        End If
                    End If
                Else
                    If isPW Then
                        If firstTime Then
                            ' After a set's first new point, tagNum rises by the step, and when
                            ' deployLoader reports that value against points, EmulatorLoader
                            ' receives points and tagNum before the value is used.
                            tagNum = LineInfo.NavigateCondition(deployLoader.NavigateCondition(points))
                            firstTime = (ConditionFactory.NavigateCondition(63488) And &HFF) <> 0
                        Else
                            tagNum = tagNum + ConditionFactory.NavigateCondition(63492)
                            If deployLoader.NavigateCondition(points, tagNum) Then
                                EmulatorLoader.NavigateCondition(points, tagNum)
                            End If
                        End If
                        args = New Object(ConditionFactory.NavigateCondition(63496) - 1) {}
                        args(ConditionFactory.NavigateCondition(63500)) = ConditionFactory.NavigateCondition(63504)
                        ' The entity is created through EmulatorLoader from the point, numLayer,
                        ' baseMode, the tag text, both coordinates formatted by OutlineDesigner, a
                        ' name from propSyncSet, TreeNodeSerializer(5882), suffix and baseMode as
                        ' text; its id goes into pt.h and newIds.
                        pt.h = EmulatorLoader.NavigateCondition(pt, numLayer, baseMode, QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), DiskSettings.NavigateCondition(tagNum)), OutlineDesigner.NavigateCondition(pt.pathHeader), OutlineDesigner.NavigateCondition(pt.messageEnabled), "", "", DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), "", "", TreeNodeSerializer.NavigateCondition(5882), suffix, PackageCollection.NavigateCondition(baseMode), "", "", "")
                        If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63508) <> 0) = ConditionFactory.NavigateCondition(63512) Then
                            item.az = FormCollection.NavigateCondition(item.az, numLayer, TreeNodeSerializer.NavigateCondition(1142))
                            item.az = FormCollection.NavigateCondition(item.az, PackageCollection.NavigateCondition(baseMode), TreeNodeSerializer.NavigateCondition(1142))
                            args = New Object(ConditionFactory.NavigateCondition(63516) - 1) {}
                            args(ConditionFactory.NavigateCondition(63520)) = ConditionFactory.NavigateCondition(63524)
                            item.az = FormCollection.NavigateCondition(item.az, DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), TreeNodeSerializer.NavigateCondition(1142))
                            item.az = QueueLayout.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(9815))
                            item.az = QueueLayout.NavigateCondition(item.az, suffix)
                        End If
                        If firstTag = ConditionFactory.NavigateCondition(63528) Then
                            firstTag = CInt(tagNum)
                        End If
                        pt.j = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), DiskSettings.NavigateCondition(tagNum))
                        TemplateFactory.NavigateCondition(newIds, CType(pt.h, ObjectId))
                        counter = counter + ConditionFactory.NavigateCondition(63532)
                    Else
                        ' With an AllocateMenu value, firstNumber is passed as the requested start
                        ' for each new number and then advances by a step, so consecutive new
                        ' points ask for consecutive starts.
                        If StubOptions.NavigateCondition(opts.AllocateMenu()) And If(TemplateQueue.NavigateCondition(ConnectionOptions.NavigateCondition(opts.AllocateMenu()), "", ConditionFactory.NavigateCondition(63536) <> 0) = ConditionFactory.NavigateCondition(63540), 1, 0) = ConditionFactory.NavigateCondition(63544) Then
                            num = LineInfo.NavigateCondition(deployLoader.NavigateCondition(points, baseMode, flag, firstNumber, MethodInfo.NavigateCondition(opts.ClearConnection())))
                            firstNumber = firstNumber + ConditionFactory.NavigateCondition(63548)
                        Else
                            num = LineInfo.NavigateCondition(deployLoader.NavigateCondition(points, baseMode, flag, ConditionFactory.NavigateCondition(63552), ConditionFactory.NavigateCondition(63556) <> 0))
                        End If
                        args = New Object(ConditionFactory.NavigateCondition(63560) - 1) {}
                        args(ConditionFactory.NavigateCondition(63564)) = ConditionFactory.NavigateCondition(63568)
                        ' Plain-number entities use TreeNodeSerializer(5885) where tag entities
                        ' use 5882, and they also pass pt.l as text in the last slot.
                        pt.h = EmulatorLoader.NavigateCondition(pt, numLayer, baseMode, DiskSettings.NavigateCondition(num), OutlineDesigner.NavigateCondition(pt.pathHeader), OutlineDesigner.NavigateCondition(pt.messageEnabled), "", "", DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), "", "", TreeNodeSerializer.NavigateCondition(5885), suffix, PackageCollection.NavigateCondition(baseMode), "", "", DiskCollection.SearchServer(pt.l))
                        pt.j = DiskSettings.NavigateCondition(num)
                        If TemplateQueue.NavigateCondition(item.az, "", ConditionFactory.NavigateCondition(63572) <> 0) = ConditionFactory.NavigateCondition(63576) Then
                            item.az = FormCollection.NavigateCondition(item.az, numLayer, TreeNodeSerializer.NavigateCondition(1142))
                            item.az = FormCollection.NavigateCondition(item.az, PackageCollection.NavigateCondition(baseMode), TreeNodeSerializer.NavigateCondition(1142))
                            args = New Object(ConditionFactory.NavigateCondition(63580) - 1) {}
                            args(ConditionFactory.NavigateCondition(63584)) = ConditionFactory.NavigateCondition(63588)
                            item.az = FormCollection.NavigateCondition(item.az, DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(propSyncSet, args, Nothing)), TreeNodeSerializer.NavigateCondition(1142))
                            item.az = QueueLayout.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(9820))
                            item.az = QueueLayout.NavigateCondition(item.az, suffix)
                        End If
                        If firstNum = ConditionFactory.NavigateCondition(63592) Then
                            firstNum = CInt(num)
                        End If
                        pt.g = DockingPaneContext.NavigateCondition(PackageCollection.NavigateCondition(baseMode))
                        TemplateFactory.NavigateCondition(newIds, CType(pt.h, ObjectId))
                        counter = counter + ConditionFactory.NavigateCondition(63596)
                    End If
                    ' Every new record, tag or number, is appended to points so later lookups in
                    ' this run find it.
                    FunctionStream.NavigateCondition(points, pt)
                End If
            Next

            ' As in the tag routine, az ends with the first number, first tag and batch flag; then
            ' this set's newIds go to BitmapTable under layerName before its children are
            ' numbered.
            parts = New String(ConditionFactory.NavigateCondition(63604) - 1) {}
            parts(ConditionFactory.NavigateCondition(63608)) = item.az
            parts(ConditionFactory.NavigateCondition(63612)) = TreeNodeSerializer.NavigateCondition(1142)
            parts(ConditionFactory.NavigateCondition(63616)) = PackageCollection.NavigateCondition(firstNum)
            parts(ConditionFactory.NavigateCondition(63620)) = TreeNodeSerializer.NavigateCondition(1142)
            parts(ConditionFactory.NavigateCondition(63624)) = PackageCollection.NavigateCondition(firstTag)
            item.az = PageToken.NavigateCondition(parts)
            Dim batchMode As Boolean = MethodInfo.NavigateCondition(opts.BatchBuildPlugin()) And StubOptions.NavigateCondition(opts.BatchBuildPlugin())
            item.az = FormCollection.NavigateCondition(item.az, TreeNodeSerializer.NavigateCondition(1142), ActivatorCollection.NavigateCondition(batchMode))
            ProcessUi()
            BitmapTable.NavigateCondition(layerName, newIds, nullId)
            If MemoryOptions.NavigateCondition(item.ChildShapes) > ConditionFactory.NavigateCondition(63628) Then
                Dim children As List(Of SelectionSet) = item.ChildShapes
                ' Children continue counter and stage through ByRef, but each child set restarts
                ' its own tag sequence because firstTime is reset per set.
                SearchServer(children, suffix, counter, text, total, stage, points, opts)
                item.NavigateCondition(children)
            End If
        Next

    End Sub

End Module
