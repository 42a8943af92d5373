' Reads and writes data lists attached to entities in the current document's database, each method
' inside its own Transaction that is released in Finally. ReadXData and the ObjectId overload of
' ReduceProject walk an entity's ResultBuffer and split each visited element into a value list and
' an integer code list kept in the same order. OrderBookmark works the other way round. It first
' hands the name at one index of y to the String overload of ReduceProject, which adds a
' RegAppTable record when none exists. It then pairs each code in x with the value at the same
' index in y, substitutes defaults for missing values, and attaches the built buffer to the
' entity.
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary

Module DomainSerializer
    ''' <summary>
    ''' o selects which buffer PaneQueue reads from the entity x. The same list is both returned and
    ''' written to [as], and the codes go to y, so callers can use either form.
    ''' </summary>
    Public Function ReadXData(o As String, ByVal x As ObjectId, Optional ByRef y As Collections.Generic.List(Of Integer) = Nothing, Optional ByRef [as] As List(Of Object) = Nothing) As Collections.Generic.List(Of Object)
        Dim list As List(Of System.Object) = MemoryAttribute.ReduceProject()
        Dim acIntList As List(Of Integer) = DeploymentTable.ReduceProject()

        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)

        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            ' The entity is opened only to fetch its buffer; when PaneQueue returns Nothing the
            ' loop is skipped and both lists come back as they were created at the start.
            Dim xobj As Entity = DirectCast(LineInfo.ReduceProject(Tran, x, CType(DriveQueue.ReduceProject(95296), OpenMode)), Entity)
            Dim rst As ResultBuffer = PaneQueue.ReduceProject(xobj, o)
            Dim i As Integer
            If Not rst Is Nothing Then
                ' ElementAtOrDefault re-enumerates the buffer from its start on every pass, and it
                ' yields Nothing for an index past the end instead of throwing.
                For i = DriveQueue.ReduceProject(95300) To ProcessScope.ReduceProject(rst).Count() - DriveQueue.ReduceProject(95304) Step DriveQueue.ReduceProject(95316)
                    ' Each visited element feeds one entry to list and one to acIntList, so index
                    ' k in the value list always belongs to code k.
                    ToolbarProvider.ReduceProject(list, XmlFileCollection.ReduceProject(Activity.ReduceProject(rst.Cast(Of Object).ElementAtOrDefault(i), Nothing, OutlineProvider.ReduceProject(8035), New Object(DriveQueue.ReduceProject(95308) - 1) {}, Nothing, Nothing, Nothing)))
                    FormOptions.ReduceProject(acIntList, ProjectManager.ReduceProject(Activity.ReduceProject(rst.Cast(Of Object).ElementAtOrDefault(i), Nothing, OutlineProvider.ReduceProject(21359), New Object(DriveQueue.ReduceProject(95312) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try

        y = acIntList
        [as] = list

        Return list

    End Function

    ''' <summary>
    ''' The entity's buffer is read under the fixed name from OutlineProvider(10239). The caller's x
    ''' and y are replaced, not extended, so whatever they held before is discarded.
    ''' </summary>
    Public Sub ReduceProject(ByVal o As ObjectId, ByRef x As List(Of Integer), ByRef y As List(Of Object))
        Dim acStrList As List(Of String) = GroupInfo.ReduceProject()
        Dim acIntList As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)

        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            Dim xobj As Entity = DirectCast(LineInfo.ReduceProject(Tran, o, CType(DriveQueue.ReduceProject(95320), OpenMode)), Entity)
            Dim rst As ResultBuffer = PaneQueue.ReduceProject(xobj, OutlineProvider.ReduceProject(10239))
            Dim i As Integer
            If Not rst Is Nothing Then
                For i = DriveQueue.ReduceProject(95324) To ProcessScope.ReduceProject(rst).Count() - DriveQueue.ReduceProject(95328) Step DriveQueue.ReduceProject(95340)
                    AddinCollection.ReduceProject(acStrList, ResourceOptions.ReduceProject(Activity.ReduceProject(rst.Cast(Of Object).ElementAtOrDefault(i), Nothing, OutlineProvider.ReduceProject(8035), New Object(DriveQueue.ReduceProject(95332) - 1) {}, Nothing, Nothing, Nothing)))
                    FormOptions.ReduceProject(acIntList, ProjectManager.ReduceProject(Activity.ReduceProject(rst.Cast(Of Object).ElementAtOrDefault(i), Nothing, OutlineProvider.ReduceProject(21359), New Object(DriveQueue.ReduceProject(95336) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try

        ' x is rebuilt as a fixed list of 26 codes taken from DriveQueue, independent of what the
        ' entity holds.
        x = DeploymentTable.ReduceProject()
        y = MemoryAttribute.ReduceProject()
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95344))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95348))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95352))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95356))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95360))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95364))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95368))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95372))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95376))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95380))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95384))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95388))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95392))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95396))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95400))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95404))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95408))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95412))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95416))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95420))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95424))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95428))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95432))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95436))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95440))
        FormOptions.ReduceProject(x, DriveQueue.ReduceProject(95444))

        ' When the number of codes read matches the DriveQueue value, y is filled from the read
        ' strings by index; otherwise y gets a default row.
        If PcitureLoader.ReduceProject(acIntList) = DriveQueue.ReduceProject(95448) Then
            For k As Integer = DriveQueue.ReduceProject(95452) To PcitureLoader.ReduceProject(acIntList) - DriveQueue.ReduceProject(95456) Step DriveQueue.ReduceProject(95460)
                ToolbarProvider.ReduceProject(y, PackageConverter.ReduceProject(acStrList, k))
            Next
        Else
            ' The default row starts with the same name that was used to read the buffer, then a
            ' DriveQueue value, then empty strings for the remaining slots.
            ToolbarProvider.ReduceProject(y, OutlineProvider.ReduceProject(10239))
            ToolbarProvider.ReduceProject(y, DriveQueue.ReduceProject(95464))
            For k As Integer = DriveQueue.ReduceProject(95468) To DriveQueue.ReduceProject(95476) Step DriveQueue.ReduceProject(95472)
                ToolbarProvider.ReduceProject(y, "")
            Next
        End If

    End Sub

    ''' <summary>
    ''' The loop is driven by the length of x and indexes y with the same i, so y must be at least
    ''' as long as x.
    ''' </summary>
    Public Sub OrderBookmark(ByVal o As Autodesk.AutoCAD.DatabaseServices.ObjectId, ByVal x As List(Of Integer), ByVal y As List(Of Object))
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)
        Dim Tran As Transaction
        Dim values As TypedValue
        Dim xobj As Entity
        Dim nob As ResultBuffer
        Dim acObj As Object
        ' When y is long enough, the name at the DriveQueue index of y is handed to the String
        ' overload below, so the RegAppTable record exists before data under that name is written.
        If SymbolResolver.ReduceProject(y) > DriveQueue.ReduceProject(95480) Then
            ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(y, DriveQueue.ReduceProject(95484))))
        End If
        Tran = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            xobj = DirectCast(LineInfo.ReduceProject(Tran, o, CType(DriveQueue.ReduceProject(95488), OpenMode)), Entity)
            nob = DomainInvoker.ReduceProject()
            Try
                ' Any exception in this loop is passed on. Nothing is attached to the entity and
                ' the transaction is not committed, so a y shorter than x fails instead of writing
                ' a truncated list.
                For i As Integer = DriveQueue.ReduceProject(95492) To PcitureLoader.ReduceProject(x) - DriveQueue.ReduceProject(95496) Step DriveQueue.ReduceProject(95564)
                    ' acObj is reset on each pass so no value carries over from the previous code.
                    acObj = ""
                    If ReferenceDesigner.ReduceProject(y, i) Is Nothing Then
                        ' A missing value in y is replaced by a default chosen by the code x(i),
                        ' either an empty string or one of two DriveQueue values, so every code
                        ' still yields an entry.
                        If AssemblyInvoker.ReduceProject(x, i) = DriveQueue.ReduceProject(95500) Then
                            acObj = ""
                        ElseIf AssemblyInvoker.ReduceProject(x, i) = DriveQueue.ReduceProject(95504) Then
                            acObj = DriveQueue.aaa(95508)
                        Else
                            acObj = DriveQueue.ReduceProject(95516)
                        End If
                    Else
                        ' Or does not short-circuit, so both tests on y(i) run; if either matches,
                        ' y(i) is treated like a missing value and gets the same code-based
                        ' default.
                        If DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(y, i)), OutlineProvider.ReduceProject(226), DriveQueue.ReduceProject(95520) <> 0) = DriveQueue.ReduceProject(95524) Or DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(y, i)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(95528) <> 0) = DriveQueue.ReduceProject(95532) Then
                            If AssemblyInvoker.ReduceProject(x, i) = DriveQueue.ReduceProject(95536) Then
                                acObj = ""
                            ElseIf AssemblyInvoker.ReduceProject(x, i) = DriveQueue.ReduceProject(95540) Then
                                acObj = DriveQueue.aaa(95544)
                            Else
                                acObj = DriveQueue.ReduceProject(95552)
                            End If
                        Else
                            acObj = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(y, i))
                        End If
                    End If

                    ' For the code tested here, acObj goes through a string-to-double conversion,
                    ' and ComponentList decides whether dblValue is kept. A False result falls
                    ' back to the original y(i), converted by XmlFileCollection.
                    If AssemblyInvoker.ReduceProject(x, i) = DriveQueue.ReduceProject(95556) And If(TypeOf acObj Is Double, 1, 0) = DriveQueue.ReduceProject(95560) Then
                        Dim acstring As String = ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(acObj))
                        Dim dblValue As Double = WindowSerializer.ReduceProject(acObj)
                        Dim acblResult As Boolean = ComponentList.ReduceProject(acstring, dblValue)
                        acObj = dblValue
                        If acblResult = False Then
                            acObj = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(y, i))
                        End If
                    End If

                    ' values is a structure reused on every pass; ReferenceStack fills it from the
                    ' code and value, and StreamScope adds it to nob in the order of x.
                    ReferenceStack.ReduceProject(values, AssemblyInvoker.ReduceProject(x, i), XmlFileCollection.ReduceProject(acObj))
                    StreamScope.ReduceProject(nob, values)
                Next
            Catch ex As System.Exception
                Throw
            End Try
            ' The buffer is attached only after the whole loop has succeeded, then
            ' RegistryAttribute is called on Tran.
            CommandQueue.ReduceProject(xobj, nob)
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' An early Return when the lock flag is False still runs the Finally, so the transaction is
    ''' released and the table is not touched. An existing name leaves the table unchanged, so
    ''' repeated calls with the same o add at most one record.
    ''' </summary>
    Public Sub ReduceProject(ByVal o As String)
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)
        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            Dim lockInit As Boolean = DiskCollection.EnableBookmark(TextFileSet.lockInitialized)
            If lockInit = False Then
                Return
            End If
            ' The RegAppTable is opened through ToolbarCollection with a mode and a Boolean, both
            ' from DriveQueue.
            Dim lyrTbl As RegAppTable = DirectCast(ToolbarCollection.ReduceProject(Tran, DiskSite.ReduceProject(db), CType(DriveQueue.ReduceProject(95568), OpenMode), DriveQueue.ReduceProject(95572) <> 0), RegAppTable)
            If PluginDesigner.ReduceProject(lyrTbl, o) = False Then
                ' TemplateHelper runs on the table before SolutionDictionary adds the new record,
                ' matching the layer path in DeploymentCollection; regAppId itself is not used
                ' again.
                TemplateHelper.ReduceProject(lyrTbl)
                Dim regapptablerec As RegAppTableRecord = ControlScope.ReduceProject()
                DatabaseScope.ReduceProject(regapptablerec, o)
                Dim regAppId As ObjectId = SolutionDictionary.ReduceProject(lyrTbl, regapptablerec)
                DiskSettings.ReduceProject(Tran, regapptablerec, DriveQueue.ReduceProject(95576) <> 0)
            End If
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try
    End Sub
End Module
