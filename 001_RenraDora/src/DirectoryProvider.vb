' Keeps a set of named string settings and two string lists. The constructor loads them from
' stored records, and WriteProvider writes them back as three records. The constructor adds six
' keys to lockInitialized in a fixed order, and stored values are matched to those keys by
' position, so that order links the saved record to the in-memory settings. The single-key setters
' change only the dictionary, and nothing reaches storage until WriteProvider runs. Other members
' save and read an entity's ObjectId in its own record, write per-entity XData after making sure
' its application name is registered, and read that XData back.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices

Public Class DirectoryProvider
    ''' <summary>
    ''' Setting values keyed by setting name. The constructor and WriteProvider walk it by position
    ''' with ElementAt, so entries must keep the order in which the constructor adds them.
    ''' </summary>
    Public lockInitialized As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Lines kept in their own record, one typed value per line, and reloaded in stored order.
    ''' </summary>
    Public textLog As New List(Of String)
    ''' <summary>
    ''' Second list, stored and loaded exactly like textLog but in its own record.
    ''' </summary>
    Public logSet As New List(Of String)
    Private Const FormatVersion As Integer = 1
    Private Const XmlRecordName As String = "GalrivanXmlXRcd"
    Private Const XmlDictionaryName As String = "GalrivanXmlDict"
    Public Const windowCollection As String = "AcQuaberiaXml"
    Private Const outputID As String = "GalrivanDigitXRcd"
    Private Const urlInstance As String = "GalrivanDigitDict"

    Public Sub New()
        Try
            ' Keys are added before any record is read. A new store therefore saves these
            ' defaults, and an existing record overwrites them slot by slot.
            lockInitialized = New Dictionary(Of String, String)
            ' default dictionary 
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14630), "")
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14645), "")
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14664), "")
            ' The last three keys get looked-up default values instead of empty strings.
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14700), OutlineProvider.ReduceProject(14888))
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14725), OutlineProvider.ReduceProject(14899))
            MenuItemProvider.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14746), OutlineProvider.ReduceProject(223))
            ' default dictionary 

            Dim dataOut As ResultBuffer = LineOptions.ReduceProject(OutlineProvider.ReduceProject(14779), OutlineProvider.ReduceProject(14800))
            ' A Nothing result is treated as first use.
            If dataOut Is Nothing Then
                ' First use: the defaults are saved as the settings record, the two list records
                ' are created empty, and construction ends without loading anything.
                Dim xbuf As New ResultBuffer
                Dim i As Integer
                For i = DriveQueue.ReduceProject(70560) To SolutionStream.ReduceProject(lockInitialized) - DriveQueue.ReduceProject(70564) Step DriveQueue.ReduceProject(70572)
                    ' Each default value passes through LineFactory before it is added as a typed
                    ' value.
                    StreamScope.ReduceProject(xbuf, New TypedValue(DriveQueue.ReduceProject(70568), LineFactory.ReduceProject(NetworkSite.ReduceProject(lockInitialized, DatabaseInfo.ReduceProject(lockInitialized.ElementAt(i))))))
                Next
                LineOptions.ReduceProject(OutlineProvider.ReduceProject(14779), OutlineProvider.ReduceProject(14800), xbuf)
                LineOptions.ReduceProject(OutlineProvider.ReduceProject(14821), OutlineProvider.ReduceProject(14800), New ResultBuffer)
                LineOptions.ReduceProject(OutlineProvider.ReduceProject(14846), OutlineProvider.ReduceProject(14800), New ResultBuffer)
                Return
            End If
            Dim j As Integer
            For j = DriveQueue.ReduceProject(70576) To ProcessScope.ReduceProject(dataOut).Length - DriveQueue.ReduceProject(70580) Step DriveQueue.ReduceProject(70588)
                ' Each stored value is converted to a string and assigned to the key at the same
                ' position, so a record saved by WriteProvider lines up with the keys added above.
                ConnectionResolver.ReduceProject(lockInitialized, DatabaseInfo.ReduceProject(lockInitialized.ElementAt(j)), ConfigTable.OrderBookmark(Activity.ReduceProject(dataOut(j), Nothing, OutlineProvider.ReduceProject(8035), New Object(DriveQueue.ReduceProject(70584) - 1) {}, Nothing, Nothing, Nothing)))
            Next
            StoreList.ReduceProject(Me.textLog)

            ' The list records are loaded the same way, one string per stored entry. Unlike the
            ' settings record, a missing list record is not created here, and the list simply gets
            ' no stored lines.
            dataOut = LineOptions.ReduceProject(OutlineProvider.ReduceProject(14821), OutlineProvider.ReduceProject(14800))
            If Not dataOut Is Nothing Then
                For j = DriveQueue.ReduceProject(70592) To ProcessScope.ReduceProject(dataOut).Length - DriveQueue.ReduceProject(70596) Step DriveQueue.ReduceProject(70604)
                    AddinCollection.ReduceProject(Me.textLog, ConfigTable.OrderBookmark(Activity.ReduceProject(dataOut(j), Nothing, OutlineProvider.ReduceProject(8035), New Object(DriveQueue.ReduceProject(70600) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
            StoreList.ReduceProject(Me.logSet)

            dataOut = LineOptions.ReduceProject(OutlineProvider.ReduceProject(14846), OutlineProvider.ReduceProject(14800))
            If Not dataOut Is Nothing Then
                For j = DriveQueue.ReduceProject(70608) To ProcessScope.ReduceProject(dataOut).Length - DriveQueue.ReduceProject(70612) Step DriveQueue.ReduceProject(70620)
                    AddinCollection.ReduceProject(Me.logSet, ConfigTable.OrderBookmark(Activity.ReduceProject(dataOut(j), Nothing, OutlineProvider.ReduceProject(8035), New Object(DriveQueue.ReduceProject(70616) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
        Catch _e As Exception
            ' Any failure while loading ends construction early. The message built from the
            ' exception goes to PathAttribute, the returned DialogResult is ignored, and the
            ' object keeps whatever was loaded up to that point.
            Dim _a As DialogResult = PathAttribute.ReduceProject(PluginHelper.ReduceProject(_e))
        End Try

    End Sub

    ' ACAD side
    Friend Function ReduceProject() As ObjectId
        ' Reads back the ObjectId saved by ReduceProject(entityId). It is returned only if the
        ' entity opens and FormEventArgs.ReduceProject does not reject it. A missing record, a
        ' rejected entity or any exception all give Nothing.
        Try
            Dim dataOut As ResultBuffer = LineOptions.ReduceProject(OutlineProvider.ReduceProject(14569), OutlineProvider.ReduceProject(14594))
            If dataOut Is Nothing Then Return Nothing
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject()))
            ' A value from the record is fetched through Activity.ReduceProject and cast to
            ' ObjectId.
            Dim qq As ObjectId = CType(Activity.ReduceProject(dataOut(DriveQueue.ReduceProject(70448)), Nothing, OutlineProvider.ReduceProject(14619), New Object(DriveQueue.ReduceProject(70452) - 1) {}, Nothing, Nothing, Nothing), ObjectId)
            Dim _acadTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ' The transaction is used only to open the entity for the check, and it is disposed
            ' without a commit.
            Using _acadTrans
                Dim ent As Entity = CType(ToolbarCollection.ReduceProject(_acadTrans, qq, CType(DriveQueue.ReduceProject(70456), OpenMode), DriveQueue.ReduceProject(70460) <> 0), Entity)
                If FormEventArgs.ReduceProject(ent) Then Return Nothing
            End Using
            Return qq
        Catch _e As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the record that ReduceProject() reads with a single typed value holding entityId.
    ''' </summary>
    Friend Sub ReduceProject(ByVal entityId As ObjectId)
        Dim resData As ResultBuffer = DomainInvoker.ReduceProject()
        Dim value As TypedValue
        ReferenceStack.ReduceProject(value, DriveQueue.ReduceProject(70464), entityId)
        StreamScope.ReduceProject(resData, value)
        LineOptions.ReduceProject(OutlineProvider.ReduceProject(14569), OutlineProvider.ReduceProject(14594), resData)
    End Sub

    ''' <summary>
    ''' This and the setters below each change one dictionary entry and do not write to storage;
    ''' WriteProvider must run to keep the change.
    ''' </summary>
    Public Sub ReduceProject(ByVal name As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14630), name)
    End Sub

    Public Sub OrderBookmark(ByVal KeyValue As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14645), KeyValue)
    End Sub

    Public Sub UnregisterProject(ByVal KeyValue As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14664), KeyValue)
    End Sub

    ' get XRecord date time
    Public Function rumbx_tm() As DateTime
        Dim result As DateTime = StoreStack.ReduceProject()
        ' The string under the key set by UnregisterProject is parsed as a DateTime with a format
        ' string and styles. If parsing fails, the fallback comes from calling
        ' StoreStack.ReduceProject again.
        If RegistryHelper.ReduceProject(NetworkSite.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14664)), OutlineProvider.ReduceProject(14679), Nothing, CType(DriveQueue.ReduceProject(70468), DateTimeStyles), result) Then Return result
        Return StoreStack.ReduceProject()
    End Function

    Public Sub DisposeAspect(ByVal KeyValue As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14700), KeyValue)
    End Sub

    Public Sub CloneMemory(ByVal KeyValue As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14725), KeyValue)
    End Sub

    Public Sub FreeReference(ByVal KeyValue As String)
        ConnectionResolver.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(14746), KeyValue)
    End Sub

    ''' <summary>
    ''' Replaces all three records. The number of settings written follows the dictionary's count,
    ''' so every setting is written back.
    ''' </summary>
    Public Sub WriteProvider()
        ' Values are written in dictionary order, the same order the constructor uses to assign
        ' stored values back to keys.
        Dim xBuf_out As ResultBuffer = DomainInvoker.ReduceProject()
        Dim i As Integer
        Dim value As TypedValue
        For i = DriveQueue.ReduceProject(70472) To SolutionStream.ReduceProject(lockInitialized) - DriveQueue.ReduceProject(70476) Step DriveQueue.ReduceProject(70484)
            ReferenceStack.ReduceProject(value, DriveQueue.ReduceProject(70480), NetworkSite.ReduceProject(lockInitialized, DatabaseInfo.ReduceProject(lockInitialized.ElementAt(i))))
            StreamScope.ReduceProject(xBuf_out, value)
        Next
        LineOptions.ReduceProject(OutlineProvider.ReduceProject(14779), OutlineProvider.ReduceProject(14800), xBuf_out)
        LineOptions.ReduceProject(OutlineProvider.ReduceProject(14821), OutlineProvider.ReduceProject(14800), ReduceProject(Me.textLog))
        LineOptions.ReduceProject(OutlineProvider.ReduceProject(14846), OutlineProvider.ReduceProject(14800), ReduceProject(Me.logSet))
    End Sub

#Region "clean_backup"

    ''' <summary>
    ''' Turns a list into a buffer holding one typed value per line, all with the same type code and
    ''' in list order. An empty list yields the buffer with nothing added.
    ''' </summary>
    Private Function ReduceProject(lines As List(Of String)) As ResultBuffer
        Dim xbuf As ResultBuffer = DomainInvoker.ReduceProject()
        Dim value As TypedValue
        For Each line As String In lines
            ReferenceStack.ReduceProject(value, DriveQueue.ReduceProject(70488), line)
            StreamScope.ReduceProject(xbuf, value)
        Next
        Return xbuf
    End Function
#End Region

    ' get group
    Public Function EntityStack(ByVal entityId As ObjectId) As List(Of Object)
        ' XData is read under an application name from OutlineProvider. The types and values lists
        ' start as Nothing, and the list DomainSerializer.ReadXData returns is the result.
        Dim code As String = OutlineProvider.ReduceProject(14869)
        Dim id As ObjectId = entityId
        Dim types As List(Of Integer) = Nothing
        Dim values As List(Of Object) = Nothing
        Return DomainSerializer.ReadXData(code, id, types, values)
    End Function

    Public Sub ReduceProject(ByVal entityId As ObjectId, ByVal values As List(Of Object))
        Dim dwg As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject()))
        ' When values is longer than the threshold, one of its elements is taken as an application
        ' name and registered first, because AutoCAD rejects XData whose application name is not
        ' in the RegAppTable.
        If SymbolResolver.ReduceProject(values) > DriveQueue.ReduceProject(70492) Then
            Me.UncheckView(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(70496))))
        End If
        Dim _lst_key As List(Of Integer) = DeploymentTable.ReduceProject()

        ' The type-code list gets one leading code and then one more per loop pass over values, so
        ' the writing loop below can use the same index for a code and its value.
        FormOptions.ReduceProject(_lst_key, DriveQueue.ReduceProject(70500))
        Dim i As Integer
        For i = DriveQueue.ReduceProject(70504) To SymbolResolver.ReduceProject(values) - DriveQueue.ReduceProject(70508) Step DriveQueue.ReduceProject(70516)
            FormOptions.ReduceProject(_lst_key, DriveQueue.ReduceProject(70512))
        Next
        Dim acadTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(dwg))
        Using acadTrans
            ' The entity's XData is replaced by _val, and the transaction is committed, only after
            ' every value has been converted.
            Dim _entity_notes As Entity = CType(LineInfo.ReduceProject(acadTrans, entityId, CType(DriveQueue.ReduceProject(70520), OpenMode)), Entity)
            Dim _val As ResultBuffer = DomainInvoker.ReduceProject()
            Dim value As TypedValue
            ' A value that fails to convert raises the error, so nothing is written and the
            ' transaction is not committed.
            Try
                For i = DriveQueue.ReduceProject(70524) To PcitureLoader.ReduceProject(_lst_key) - DriveQueue.ReduceProject(70528) Step DriveQueue.ReduceProject(70532)
                    ' Each code is paired with the value at the same index, converted to a string.
                    ReferenceStack.ReduceProject(value, AssemblyInvoker.ReduceProject(_lst_key, i), ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, i)))
                    StreamScope.ReduceProject(_val, value)
                Next
            Catch _e As Exception
                Throw
            End Try
            CommandQueue.ReduceProject(_entity_notes, _val)
            RegistryAttribute.ReduceProject(acadTrans)
        End Using
    End Sub

    ''' <summary>
    ''' Makes sure a RegAppTable record exists for the given name. If it is absent, the table goes
    ''' through TemplateHelper, and a new record named quaberia_mode is added and handed to the
    ''' transaction. The transaction is committed in both cases.
    ''' </summary>
    Private Sub UncheckView(ByVal quaberia_mode As String)
        Dim myDb As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject()))
        Dim acadTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(myDb))
        Using acadTrans
            Dim Prop_table As RegAppTable = CType(ToolbarCollection.ReduceProject(acadTrans, DiskSite.ReduceProject(myDb), CType(DriveQueue.ReduceProject(70536), OpenMode), DriveQueue.ReduceProject(70540) <> 0), RegAppTable)
            Dim quaberia_reg As RegAppTableRecord

            If Not PluginDesigner.ReduceProject(Prop_table, quaberia_mode) Then
                TemplateHelper.ReduceProject(Prop_table)
                quaberia_reg = ControlScope.ReduceProject()
                DatabaseScope.ReduceProject(quaberia_reg, quaberia_mode)
                Dim quaberia_reg_id As ObjectId = SolutionDictionary.ReduceProject(Prop_table, quaberia_reg)
                DiskSettings.ReduceProject(acadTrans, quaberia_reg, DriveQueue.ReduceProject(70544) <> 0)
            End If
            RegistryAttribute.ReduceProject(acadTrans)
        End Using

    End Sub

    Friend Function ReduceProject(ByVal input As String, ByVal pattern As String) As Boolean
        ' The regex match runs with options from DriveQueue, and its outcome is mapped to one of
        ' two constant-derived Boolean results.
        Dim f As Boolean = WindowSettings.ReduceProject(input, pattern, CType(DriveQueue.ReduceProject(70548), RegexOptions))
        If f Then Return DriveQueue.ReduceProject(70552) <> 0 Else Return DriveQueue.ReduceProject(70556) <> 0
    End Function
End Class
