' Keeps a set of named string settings and two string lists, and stores them through
' XmlFileEventArgs.FreeView under one shared storage key. FormContext seeds six keys with defaults
' when it is built, then overwrites them with any saved values. Save writes the dictionary and
' both lists back in the same order the constructor reads them, so the two must stay in step.
' Other methods store and read back a single entity id, attach a list of values to an entity after
' registering an application name, and test text against a regular expression.
' OutlineList.FreeView picks a separator position by trying two characters and then a fallback,
' and passes that position on.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Imports System.Globalization
Imports System.Text.RegularExpressions

Module OutlineList

    Public uriDisposed As FormContext = Nothing

    Friend Function FreeView(ByVal text As String) _
    As String

        ' The first character is tried first. Only when its result equals the value tested on the
        ' next line is the second character tried, and only after that does the
        ' DialogScope.FreeView fallback run.
        Dim separatorIndex As Integer = DeploymentFactory.FreeView(text, ChrW(PackageScope.FreeView(70452)))
        If separatorIndex = PackageScope.FreeView(70456) Then
            separatorIndex = DeploymentFactory.FreeView(text, ChrW(PackageScope.FreeView(70460)))
        End If

        If separatorIndex = PackageScope.FreeView(70464) Then
            separatorIndex = DialogScope.FreeView(text)
        End If

        ' Whichever step produced the separator index, it goes with a constant to
        ' CommandDictionary.FreeView, and that result is returned unchanged.
        Dim result As String = CommandDictionary.FreeView _
        (text, PackageScope.FreeView(70468), separatorIndex)

        Return result

    End Function

End Module
Public Class FormContext

    ''' <summary>
    ''' The constructor adds six keys in a fixed order. Loading and Save both pair buffer element i
    ''' with ElementAt(i), so adding, removing or reordering keys changes how saved buffers line up
    ''' with the keys.
    ''' </summary>
    Public uriDisposed As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Both lists are saved and loaded as buffers of their own, separate from the dictionary.
    ''' </summary>
    Public itemList As New List(Of String)
    Public idList As New List(Of String)

    Private Const Version As Integer = 1
    Private Const XmlXRecordKey As String = "GalrivanXmlXRcd"
    Private Const XmlDictionaryKey As String = "GalrivanXmlDict"
    Public Const uriLength As String = "AcQuaberiaXml"
    Private Const DigitXRecordKey As String = "GalrivanDigitXRcd"
    Private Const DigitDictionaryKey As String = "GalrivanDigitDict"

    Public Sub New()

        Dim stored As ResultBuffer
        Dim buffer As ResultBuffer

        Try
            ' Defaults are seeded first: three keys start empty and three take values from
            ' NodeEventArgs.FreeView. This way every key exists before any stored value is applied
            ' by position.
            uriDisposed = New Dictionary(Of String, String)
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14710), "")
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14725), "")
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14744), "")
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14780), NodeEventArgs.FreeView(14968))
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14805), NodeEventArgs.FreeView(14979))
            PaneToken.FreeView(uriDisposed, NodeEventArgs.FreeView(14826), NodeEventArgs.FreeView(223))

            stored = XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14859), NodeEventArgs.FreeView(14880))

            Dim entry As KeyValuePair(Of String, String)

            ' When nothing is stored yet, the defaults are written out and two empty list buffers
            ' are created, so later reads find all three entries. The constructor then returns
            ' with both lists left as they are.
            If stored Is Nothing Then

                buffer = New ResultBuffer

                For i As Integer = PackageScope.FreeView(70584) To _
                ActionDictionary.FreeView(uriDisposed) - PackageScope.FreeView(70588) Step PackageScope.FreeView(70596)
                    entry = uriDisposed.ElementAt(i)
                    RegistryProvider.FreeView(buffer, New TypedValue(PackageScope.FreeView(70592), _
                    PageLayout.FreeView(WindowResolver.FreeView(uriDisposed, PackageConverter.FreeView(entry)))))
                Next

                XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14859), NodeEventArgs.FreeView(14880), buffer)
                XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14901), NodeEventArgs.FreeView(14880), New ResultBuffer)
                XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14926), NodeEventArgs.FreeView(14880), New ResultBuffer)
                Return

            End If

            ' Stored values are applied by position, so element i of the buffer overwrites the
            ' i-th dictionary key. A buffer with more elements than there are keys makes ElementAt
            ' throw, and the handler below takes the exception before either list is loaded.
            For i As Integer = PackageScope.FreeView(70600) To _
            PageSite.FreeView(stored).Length - PackageScope.FreeView(70604) Step PackageScope.FreeView(70612)
                entry = uriDisposed.ElementAt(i)
                IconSite.FreeView(uriDisposed, PackageConverter.FreeView(entry), _
                PathLoader.DetachTreeNode(ClientStream.FreeView(stored.Cast(Of Object)().ElementAtOrDefault(i), Nothing, _
                NodeEventArgs.FreeView(8115), New Object(PackageScope.FreeView(70608) - 1) {}, Nothing, Nothing, Nothing)))
            Next

            SolutionSerializer.FreeView(itemList)
            stored = XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14901), NodeEventArgs.FreeView(14880))
            If stored IsNot Nothing Then
                For i As Integer = PackageScope.FreeView(70616) To _
                PageSite.FreeView(stored).Length - PackageScope.FreeView(70620) Step PackageScope.FreeView(70628)
                    ' Each stored element is read with the same ClientStream.FreeView call and
                    ' member argument used for the dictionary values, and is appended in buffer
                    ' order.
                    DialogToken.FreeView(itemList, _
                    PathLoader.DetachTreeNode(ClientStream.FreeView(stored.Cast(Of Object)().ElementAtOrDefault(i), Nothing, _
                    NodeEventArgs.FreeView(8115), New Object(PackageScope.FreeView(70624) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

            SolutionSerializer.FreeView(idList)
            stored = XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14926), NodeEventArgs.FreeView(14880))
            If stored IsNot Nothing Then
                For i As Integer = PackageScope.FreeView(70632) To _
                PageSite.FreeView(stored).Length - PackageScope.FreeView(70636) Step PackageScope.FreeView(70644)
                    DialogToken.FreeView(idList, _
                    PathLoader.DetachTreeNode(ClientStream.FreeView(stored.Cast(Of Object)().ElementAtOrDefault(i), Nothing, _
                    NodeEventArgs.FreeView(8115), New Object(PackageScope.FreeView(70640) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

        Catch ex As Exception
            ' Any failure while loading is passed to MemoryStack.FreeView and not rethrown.
            ' Construction therefore completes with whatever defaults and values had been applied
            ' by then.
            MemoryStack.FreeView(ActivityLayout.FreeView(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Returns the id saved by the ObjectId overload below. It returns an empty ObjectId when
    ''' nothing is stored, when the opened entity passes the TreeNode.FreeView check, or when any
    ''' step throws.
    ''' </summary>
    Friend Function FreeView() As ObjectId

        Dim emptyId As ObjectId = Nothing

        Try
            Dim stored As ResultBuffer = XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14649), NodeEventArgs.FreeView(14674))
            If stored Is Nothing Then
                Return emptyId
            End If

            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim doc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(doc)

            ' The id is taken from the first buffer element, selected by a constant index, and
            ' cast to ObjectId.
            Dim entityId As ObjectId = CType(ClientStream.FreeView(stored.Cast(Of Object)().ElementAtOrDefault(PackageScope.FreeView(70472)), _
            Nothing, NodeEventArgs.FreeView(14699), New Object(PackageScope.FreeView(70476) - 1) {}, Nothing, Nothing, Nothing), ObjectId)

            Using tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
                ' The entity is opened only to test it; the id is what gets returned.
                Dim ent As Entity = CType(OutlineSite.FreeView(tr, entityId, CType(PackageScope.FreeView(70480), OpenMode), _
                PackageScope.FreeView(70484) <> 0), Entity)
                If TreeNode.FreeView(ent) Then
                    Return emptyId
                End If
            End Using

            Return entityId

        Catch ex As Exception
            Return emptyId
        End Try

    End Function

    ''' <summary>
    ''' Writes a buffer holding a single typed value for entityId under the same two keys the
    ''' parameterless overload reads. Calling this and then that overload gives back the same id.
    ''' </summary>
    Friend Sub FreeView(ByVal entityId As ObjectId)

        Dim buffer As ResultBuffer = SymbolList.FreeView()
        Dim value As TypedValue = Nothing
        AddinLoader.FreeView(value, PackageScope.FreeView(70488), entityId)
        RegistryProvider.FreeView(buffer, value)
        XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14649), NodeEventArgs.FreeView(14674), buffer)

    End Sub

    ''' <summary>
    ''' This setter and the five after it each write one dictionary key. The change stays in memory
    ''' until Save is called.
    ''' </summary>
    Public Sub FreeView(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14710), value)
    End Sub

    Public Sub DetachTreeNode(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14725), value)
    End Sub

    Public Sub HideDatabase(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14744), value)
    End Sub

    ''' <summary>
    ''' Parses the value under the key that HideDatabase sets, using a fixed format and
    ''' DateTimeStyles from a constant. When parsing fails, a fresh CommandService.FreeView() result
    ''' is returned instead.
    ''' </summary>
    Public Function GetDate() As DateTime

        Dim result As DateTime = CommandService.FreeView()

        If PathQueue.FreeView(WindowResolver.FreeView(uriDisposed, NodeEventArgs.FreeView(14744)), _
        NodeEventArgs.FreeView(14759), Nothing, CType(PackageScope.FreeView(70492), DateTimeStyles), result) Then
            Return result
        End If

        Return CommandService.FreeView()

    End Function

    Public Sub ConnectAssembly(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14780), value)
    End Sub

    Public Sub DeleteLine(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14805), value)
    End Sub

    Public Sub CloseTreeNode(ByVal value As String)
        IconSite.FreeView(uriDisposed, NodeEventArgs.FreeView(14826), value)
    End Sub

    ''' <summary>
    ''' Writes every dictionary value in enumeration order, then the two lists, under the keys the
    ''' constructor reads. A FormContext built later therefore sees what was saved.
    ''' </summary>
    Public Sub Save()

        Dim buffer As ResultBuffer
        buffer = SymbolList.FreeView()

        Dim entry As KeyValuePair(Of String, String)
        Dim value As TypedValue = Nothing

        For i As Integer = PackageScope.FreeView(70496) To _
        ActionDictionary.FreeView(uriDisposed) - PackageScope.FreeView(70500) Step PackageScope.FreeView(70508)
            entry = uriDisposed.ElementAt(i)
            AddinLoader.FreeView(value, PackageScope.FreeView(70504), WindowResolver.FreeView(uriDisposed, PackageConverter.FreeView(entry)))
            RegistryProvider.FreeView(buffer, value)
        Next

        XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14859), NodeEventArgs.FreeView(14880), buffer)
        XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14901), NodeEventArgs.FreeView(14880), ToResultBuffer(itemList))
        XmlFileEventArgs.FreeView(NodeEventArgs.FreeView(14926), NodeEventArgs.FreeView(14880), ToResultBuffer(idList))

    End Sub

    ''' <summary>
    ''' Adds one typed value per item, all with the same type code, so an empty list yields an empty
    ''' buffer.
    ''' </summary>
    Private Function ToResultBuffer(ByVal items As List(Of String)) As ResultBuffer

        Dim buffer As ResultBuffer = SymbolList.FreeView()
        Dim value As TypedValue = Nothing

        For Each item As String In items
            AddinLoader.FreeView(value, PackageScope.FreeView(70512), item)
            RegistryProvider.FreeView(buffer, value)
        Next

        Return buffer

    End Function

    Public Function ReadData(ByVal entityId As ObjectId) As List(Of Object)
        ' Reads the entity's data through DeploymentAttribute.FreeView using a key from
        ' NodeEventArgs.FreeView, with the two Nothing arguments passed as they are.
        Return DeploymentAttribute.FreeView(NodeEventArgs.FreeView(14949), entityId, Nothing, Nothing)
    End Function

    ''' <summary>
    ''' Attaches values to the entity as a single buffer. codes gets one leading type code plus one
    ''' more per loop pass, and codes(j) is paired with values(j), so codes must be at least as long
    ''' as the values that loop reads.
    ''' </summary>
    Public Sub FreeView(ByVal entityId As ObjectId, ByVal values As List(Of Object))

        Dim codes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)

        ' When values is longer than a constant, the element at a constant index is registered as
        ' an application name. This runs before the entity's transaction starts, so the name is
        ' already in the RegAppTable when the buffer is attached.
        If MenuType.FreeView(values) > PackageScope.FreeView(70516) Then
            EnsureRegApp(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(70520))))
        End If

        codes = EmulatorInfo.FreeView()
        PaneOptions.FreeView(codes, PackageScope.FreeView(70524))

        For i As Integer = PackageScope.FreeView(70528) To _
        MenuType.FreeView(values) - PackageScope.FreeView(70532) Step PackageScope.FreeView(70540)
            PaneOptions.FreeView(codes, PackageScope.FreeView(70536))
        Next

        Using tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))

            ' The entity is opened in the OpenMode given by a constant. The buffer is attached and
            ' the transaction finished only after every value has been added.
            Dim ent As Entity = CType(ControlQueue.FreeView(tr, entityId, CType(PackageScope.FreeView(70544), OpenMode)), Entity)
            Dim buffer As ResultBuffer = SymbolList.FreeView()

            ' If building the buffer throws, the exception is passed on and nothing is attached or
            ' committed.
            Try
                Dim value As TypedValue = Nothing
                For j As Integer = PackageScope.FreeView(70548) To _
                EmulatorSite.FreeView(codes) - PackageScope.FreeView(70552) Step PackageScope.FreeView(70556)
                    AddinLoader.FreeView(value, ComponentStack.FreeView(codes, j), PathLoader.DetachTreeNode(ClientEditor.FreeView(values, j)))
                    RegistryProvider.FreeView(buffer, value)
                Next
            Catch ex As Exception
                Throw
            End Try

            ComponentProvider.FreeView(ent, buffer)
            DiskInfo.FreeView(tr)

        End Using

    End Sub

    ''' <summary>
    ''' Adds appName to the RegAppTable only when MenuItemHelper.FreeView reports it missing. The
    ''' table goes through ClientContext.FreeView before the record is added, and the new record is
    ''' registered with the transaction. Calling this twice with one name therefore adds one record.
    ''' </summary>
    Private Sub EnsureRegApp(ByVal appName As String)

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)

        Using tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))

            Dim table As RegAppTable = CType(OutlineSite.FreeView(tr, ViewOptions.FreeView(db), _
            CType(PackageScope.FreeView(70560), OpenMode), PackageScope.FreeView(70564) <> 0), RegAppTable)

            If Not MenuItemHelper.FreeView(table, appName) Then
                ClientContext.FreeView(table)
                Dim record As RegAppTableRecord = DriveDictionary.FreeView()
                DomainResolver.FreeView(record, appName)
                ComponentScope.FreeView(table, record)
                DialogHelper.FreeView(tr, record, PackageScope.FreeView(70568) <> 0)
            End If

            DiskInfo.FreeView(tr)

        End Using

    End Sub

    ''' <summary>
    ''' Returns one of two constant-derived Booleans, chosen by whether ServerCollection.FreeView
    ''' matches text against pattern with the RegexOptions taken from a constant.
    ''' </summary>
    Friend Function FreeView(ByVal text As String, ByVal pattern As String) As Boolean

        If ServerCollection.FreeView(text, pattern, CType(PackageScope.FreeView(70572), RegexOptions)) Then
            Return PackageScope.FreeView(70576) <> 0
        End If

        Return PackageScope.FreeView(70580) <> 0

    End Function

End Class
