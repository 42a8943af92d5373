' Keeps a set of named string settings and two string lists for the current drawing, and reads and
' writes them as stored ResultBuffers found through BuilderContext by pairs of DeviceSite keys.
' The ImageQueue constructor fills the settings dictionary with six keys. If no stored buffer
' exists, it writes defaults; otherwise it loads the dictionary and both lists from storage. The
' single-value setters change only the in-memory dictionary, and acf must be called afterwards to
' persist the dictionary and both lists together. Other members store or read back a layout
' ObjectId, write a list of values onto an entity through a transaction, and test a string against
' a pattern. ActivityFactory derives a name from a prefix.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices

Friend Class AssistantEditor

End Class

Friend Module ActivityFactory

    Public pathPosition As ImageQueue = Nothing

    ''' <summary>
    ''' Finds a position in prefix in up to three steps, then passes prefix, that position and a
    ''' DirectorySet value to ActionList, whose result is returned. First it searches for one
    ''' character. If the result equals a DirectorySet value, it searches for a second character. If
    ''' the result still matches, it uses DomainStream's result.
    ''' </summary>
    Friend Function NavigateReference(ByVal prefix As String) As String

        Dim increment As Integer = NodeContext.NavigateReference(prefix, ChrW(DirectorySet.NavigateReference(66116)))

        If increment = DirectorySet.NavigateReference(66120) Then
            increment = NodeContext.NavigateReference(prefix, ChrW(DirectorySet.NavigateReference(66124)))
        End If

        ' This test runs on the result of the second-character step whenever that step ran, so
        ' DomainStream is used only when the value after the first two steps matches the 66128
        ' entry.
        If increment = DirectorySet.NavigateReference(66128) Then
            increment = DomainStream.NavigateReference(prefix)
        End If

        Dim name As String = ActionList.NavigateReference(prefix, DirectorySet.NavigateReference(66132), increment)

        Return name

    End Function
End Module


Public Class ImageQueue

    ''' <summary>
    ''' Settings keyed by DeviceSite strings. Each entry's position, taken with ElementAt, links it
    ''' to a slot in the stored buffer, so the insertion order in the constructor sets the buffer
    ''' layout for both loading and acf.
    ''' </summary>
    Public pathPosition As Dictionary(Of String, String) = Nothing

    ''' <summary>
    ''' Loaded from and saved to the buffer under the 10209 key, which acf's own comment calls the
    ''' sheetset buffer.
    ''' </summary>
    Public eu As New List(Of String)
    ''' <summary>
    ''' Loaded from and saved to the buffer under the 10234 key, which acf's own comment calls the
    ''' sheets buffer.
    ''' </summary>
    Public containerSet As New List(Of String)

    Private Const FormatVersion As Integer = 1

    Private Const XmlRecordName As String = "GalrivanXmlXRcd"
    Private Const XmlDictionaryName As String = "GalrivanXmlDict"
    Public Const uriCache As String = "AcRumbXml"
    Private Const DigitRecordName As String = "GalrivanDigitXRcd"
    Private Const DigitDictionaryName As String = "GalrivanDigitDict"

    ''' <summary>
    ''' Seeds the six settings and then syncs them with storage. The first three keys default to
    ''' empty strings and the other three take DeviceSite defaults.
    ''' </summary>
    Public Sub New()
        Dim resultBuffer As ResultBuffer
        Dim outData As ResultBuffer
        Try

            pathPosition = New Dictionary(Of String, String)()
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10018), "")
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10033), "")
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10052), "")
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10088), DeviceSite.NavigateReference(10276))
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10113), DeviceSite.NavigateReference(10287))
            XmlFileEditor.NavigateReference(pathPosition, DeviceSite.NavigateReference(10134), DeviceSite.NavigateReference(5882))

            ' The main settings buffer is read under the 10167 and 10188 keys, and acf writes back
            ' under the same pair.
            resultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(10167), DeviceSite.NavigateReference(10188))

            ' On first use nothing is stored yet. The defaults are written together with two empty
            ' list buffers, and the constructor returns early, so eu and containerSet stay empty.
            If resultBuffer Is Nothing Then
                outData = New ResultBuffer()
                ' Walks the dictionary by index so that the stored buffer's order matches the
                ' insertion order above.
                For i As Integer = DirectorySet.NavigateReference(66248) To ReferenceInvoker.NavigateReference(pathPosition) - DirectorySet.NavigateReference(66252) Step DirectorySet.NavigateReference(66260)
                    DeploymentOptions.NavigateReference(outData, New TypedValue(DirectorySet.NavigateReference(66256), OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(pathPosition, ServerSerializer.NavigateReference(pathPosition.ElementAt(i))))))
                Next
                BuilderContext.NavigateReference(DeviceSite.NavigateReference(10167), DeviceSite.NavigateReference(10188), outData)
                BuilderContext.NavigateReference(DeviceSite.NavigateReference(10209), DeviceSite.NavigateReference(10188), New ResultBuffer())
                BuilderContext.NavigateReference(DeviceSite.NavigateReference(10234), DeviceSite.NavigateReference(10188), New ResultBuffer())
                Return
            End If

            ' The j-th stored value overwrites the j-th dictionary key, so the stored buffer must
            ' not hold more entries than the dictionary has keys. If it holds fewer, the later
            ' keys keep their defaults.
            For j As Integer = DirectorySet.NavigateReference(66264) To ActivityLayout.NavigateReference(resultBuffer).Length - DirectorySet.NavigateReference(66268) Step DirectorySet.NavigateReference(66276)
                RegistryConverter.NavigateReference(pathPosition, ServerSerializer.NavigateReference(pathPosition.ElementAt(j)), SolutionScope.CloseToolbox(ImageSet.NavigateReference(resultBuffer(j), Nothing, DeviceSite.NavigateReference(3404), New Object(DirectorySet.NavigateReference(66272) - 1) {}, Nothing, Nothing, Nothing)))
            Next

            ' The list is passed to MenuLoader before reloading. When no buffer is stored under
            ' the key, the list is left as MenuLoader returns it.
            MenuLoader.NavigateReference(eu)
            resultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(10209), DeviceSite.NavigateReference(10188))

            If resultBuffer IsNot Nothing Then
                For k As Integer = DirectorySet.NavigateReference(66280) To ActivityLayout.NavigateReference(resultBuffer).Length - DirectorySet.NavigateReference(66284) Step DirectorySet.NavigateReference(66292)
                    ImageOptions.NavigateReference(eu, SolutionScope.CloseToolbox(ImageSet.NavigateReference(resultBuffer(k), Nothing, DeviceSite.NavigateReference(3404), New Object(DirectorySet.NavigateReference(66288) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

            ' Same steps as for eu, using the 10234-keyed buffer.
            MenuLoader.NavigateReference(containerSet)
            resultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(10234), DeviceSite.NavigateReference(10188))

            If resultBuffer IsNot Nothing Then
                For l As Integer = DirectorySet.NavigateReference(66296) To ActivityLayout.NavigateReference(resultBuffer).Length - DirectorySet.NavigateReference(66300) Step DirectorySet.NavigateReference(66308)
                    ImageOptions.NavigateReference(containerSet, SolutionScope.CloseToolbox(ImageSet.NavigateReference(resultBuffer(l), Nothing, DeviceSite.NavigateReference(3404), New Object(DirectorySet.NavigateReference(66304) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

        Catch ex As Teigha.Runtime.Exception
            ' Only Teigha runtime exceptions are caught, and their text is shown through
            ' PaneInvoker. Any other exception escapes the constructor.
            Dim dialogResult As System.Windows.Forms.DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored layout ObjectId, or the default ObjectId when nothing is stored, when the
    ''' MethodInvoker test on the opened entity is true, or when any exception occurs.
    ''' </summary>
    Friend Function NavigateReference() As ObjectId
        Dim emptyId As ObjectId
        Try

            Dim resultBuffer As ResultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(9957), DeviceSite.NavigateReference(9982))

            If resultBuffer Is Nothing Then
                Return emptyId
            End If

            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

            ' The id is taken from the value of one buffer element and cast straight to ObjectId.
            Dim layoutId As ObjectId = CType(ImageSet.NavigateReference(resultBuffer(DirectorySet.NavigateReference(66136)), Nothing, DeviceSite.NavigateReference(10007), New Object(DirectorySet.NavigateReference(66140) - 1) {}, Nothing, Nothing, Nothing), ObjectId)

            ' The transaction is used only to open the entity for the test, and nothing is
            ' committed.
            Using trans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
                Dim layout As Entity = CType(TreeNodeScope.NavigateReference(trans, layoutId, CType(DirectorySet.NavigateReference(66144), OpenMode), DirectorySet.NavigateReference(66148) <> 0), Entity)
                If MethodInvoker.NavigateReference(layout) Then
                    Return emptyId
                End If
            End Using

            Return layoutId

        Catch ex As Exception
            Return emptyId
        End Try
    End Function

    ''' <summary>
    ''' Replaces whatever is stored under the 9957 and 9982 keys with a one-value buffer holding
    ''' layoutId, which is the pair the layout-id reader above looks up.
    ''' </summary>
    Friend Sub NavigateReference(ByVal layoutId As ObjectId)

        Dim resultBuffer As ResultBuffer = BuilderHelper.NavigateReference()
        Dim value As TypedValue

        AssistantScope.NavigateReference(value, DirectorySet.NavigateReference(66152), layoutId)
        DeploymentOptions.NavigateReference(resultBuffer, value)

        BuilderContext.NavigateReference(DeviceSite.NavigateReference(9957), DeviceSite.NavigateReference(9982), resultBuffer)

    End Sub

    ''' <summary>
    ''' This setter and the ones below change one dictionary entry in memory. Nothing is stored
    ''' until acf runs.
    ''' </summary>
    Public Sub NavigateReference(ByVal dwgName As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10018), dwgName)
    End Sub

    Public Sub CloseToolbox(ByVal datum As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10033), datum)
    End Sub

    Public Sub PublishBuilder(ByVal prjName As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10052), prjName)
    End Sub

    ''' <summary>
    ''' Parses the entry under the 10052 key, the same key PublishBuilder sets, with the DeviceSite
    ''' 10067 format and styles from DirectorySet. If parsing fails, it returns DialogInfo's value
    ''' instead.
    ''' </summary>
    Public Function ace() As Date
        Dim prjCreatDate As Date = DialogInfo.NavigateReference()
        If VectorFactory.NavigateReference(ControlAttribute.NavigateReference(pathPosition, DeviceSite.NavigateReference(10052)), DeviceSite.NavigateReference(10067), Nothing, CType(DirectorySet.NavigateReference(66156), DateTimeStyles), prjCreatDate) Then
            Return prjCreatDate
        End If

        Return DialogInfo.NavigateReference()
    End Function

    Public Sub EnableControl(ByVal version As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10088), version)
    End Sub

    Public Sub ReduceSelection(ByVal dwgDir As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10113), dwgDir)
    End Sub

    Public Sub EnableConfig(ByVal prjNo As String)
        RegistryConverter.NavigateReference(pathPosition, DeviceSite.NavigateReference(10134), prjNo)
    End Sub

    ''' <summary>
    ''' Persists all state at once: the settings buffer in dictionary order, then the two list
    ''' buffers built by the list-to-buffer helper. Values set since construction are lost unless
    ''' this runs.
    ''' </summary>
    Public Sub acf()

        Dim newBuffer As ResultBuffer
        Dim resultBuffer As ResultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(10167), DeviceSite.NavigateReference(10188))

        newBuffer = BuilderHelper.NavigateReference()
        Dim value As TypedValue
        ' The loop is bounded by the dictionary size, so every value is written back.
        For i As Integer = DirectorySet.NavigateReference(66160) To ReferenceInvoker.NavigateReference(pathPosition) - DirectorySet.NavigateReference(66164) Step DirectorySet.NavigateReference(66172)
            AssistantScope.NavigateReference(value, DirectorySet.NavigateReference(66168), ControlAttribute.NavigateReference(pathPosition, ServerSerializer.NavigateReference(pathPosition.ElementAt(i))))
            DeploymentOptions.NavigateReference(newBuffer, value)
        Next

        BuilderContext.NavigateReference(DeviceSite.NavigateReference(10167), DeviceSite.NavigateReference(10188), newBuffer)
        'sheetset buffers
        BuilderContext.NavigateReference(DeviceSite.NavigateReference(10209), DeviceSite.NavigateReference(10188), NavigateReference(eu))
        'sheets buffers
        BuilderContext.NavigateReference(DeviceSite.NavigateReference(10234), DeviceSite.NavigateReference(10188), NavigateReference(containerSet))

    End Sub

    ''' <summary>
    ''' Builds a buffer with one TypedValue per string, in list order and with one shared type code.
    ''' An empty list gives an empty buffer.
    ''' </summary>
    Private Function NavigateReference(ByVal metric As List(Of String)) As ResultBuffer
        Dim resultBuffer As ResultBuffer = BuilderHelper.NavigateReference()
        Dim value As TypedValue
        For Each newConfig As String In metric
            AssistantScope.NavigateReference(value, DirectorySet.NavigateReference(66176), newConfig)
            DeploymentOptions.NavigateReference(resultBuffer, value)
        Next
        Return resultBuffer
    End Function

    ''' <summary>
    ''' Delegates to FunctionLayout.GetTableLayout with the DeviceSite 10257 key. The codes and
    ''' values lists are passed in as Nothing.
    ''' </summary>
    Public Function acg(ByVal Layout As ObjectId) As List(Of Object)
        Dim codes As List(Of Integer) = Nothing
        Dim values As List(Of Object) = Nothing
        Return FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(10257), Layout, codes, values)
    End Function

    ''' <summary>
    ''' Writes data onto the entity behind Layout as one buffer, pairing each position j of data
    ''' with the type code at position j of limits.
    ''' </summary>
    Public Sub NavigateReference(ByVal Layout As ObjectId, ByVal data As List(Of Object))
        Dim limits As List(Of Integer)
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

        ' When data is long enough, the first item is registered by OrderFile before the buffer is
        ' built, using the same transaction pattern in its own transaction.
        If File.NavigateReference(data) > DirectorySet.NavigateReference(66180) Then
            Me.OrderFile(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(data, DirectorySet.NavigateReference(66184))))
        End If

        ' limits starts with one code from the 66188 entry, and the loop then appends the 66200
        ' code so that later positions of data get that code.
        limits = ComponentFactory.NavigateReference()

        NetworkSettings.NavigateReference(limits, DirectorySet.NavigateReference(66188))

        For i As Integer = DirectorySet.NavigateReference(66192) To File.NavigateReference(data) - DirectorySet.NavigateReference(66196) Step DirectorySet.NavigateReference(66204)
            NetworkSettings.NavigateReference(limits, DirectorySet.NavigateReference(66200))
        Next

        Using trans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim entity__1 As Entity = CType(TreeNodeResolver.NavigateReference(trans, Layout, CType(DirectorySet.NavigateReference(66208), OpenMode)), Entity)

            Dim resultBuffer As ResultBuffer = BuilderHelper.NavigateReference()
            Dim value As TypedValue
            ' A Teigha failure while building the buffer is swallowed, so the buffer keeps the
            ' values added so far and is still written to the entity and committed.
            Try
                For j As Integer = DirectorySet.NavigateReference(66212) To ActivityProvider.NavigateReference(limits) - DirectorySet.NavigateReference(66216) Step DirectorySet.NavigateReference(66220)
                    AssistantScope.NavigateReference(value, SymbolSite.NavigateReference(limits, j), SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(data, j)))
                    DeploymentOptions.NavigateReference(resultBuffer, value)
                Next
            Catch ex As Teigha.Runtime.Exception
            End Try
            BitmapManager.NavigateReference(entity__1, resultBuffer)
            ResourceEventArgs.NavigateReference(trans)
        End Using

    End Sub

    ''' <summary>
    ''' Makes sure the RegAppTable holds a record named key. When the lookup does not find it, a new
    ''' RegAppTableRecord named key is added to the table and registered with the transaction. The
    ''' commit runs in both cases.
    ''' </summary>
    Private Sub OrderFile(ByVal key As String)
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

        Using trans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))

            Dim regApps As RegAppTable = CType(TreeNodeScope.NavigateReference(trans, AssistantHelper.NavigateReference(db), CType(DirectorySet.NavigateReference(66224), OpenMode), DirectorySet.NavigateReference(66228) <> 0), RegAppTable)

            If Not ActivitySite.NavigateReference(regApps, key) Then
                FunctionProvider.NavigateReference(regApps)

                Dim regAppTval As RegAppTableRecord = PackageStream.NavigateReference()
                ClientService.NavigateReference(regAppTval, key)

                Dim regAppId As ObjectId = WindowContext.NavigateReference(regApps, regAppTval)

                DomainStack.NavigateReference(trans, regAppTval, DirectorySet.NavigateReference(66232) <> 0)
            End If
            ResourceEventArgs.NavigateReference(trans)
        End Using
    End Sub

    ''' <summary>
    ''' Tests databaseName against the search pattern with RegexOptions taken from DirectorySet. It
    ''' returns the boolean form of one DirectorySet entry on a match and of another entry
    ''' otherwise.
    ''' </summary>
    Friend Function NavigateReference(ByVal databaseName As String, ByVal search As String) As Boolean
        If DeploymentSettings.NavigateReference(databaseName, search, CType(DirectorySet.NavigateReference(66236), RegexOptions)) Then
            Return DirectorySet.NavigateReference(66240) <> 0
        End If
        Return DirectorySet.NavigateReference(66244) <> 0
    End Function

End Class
