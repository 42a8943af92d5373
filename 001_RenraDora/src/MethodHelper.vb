' Matches a point against a list of AssemblyScope entries and reads or writes attributes of the
' block reference that an entry refers to. All work happens inside one Transaction started from a
' Database. FreeView finds the first entry whose uriDisposed and uriLength fields pass a threshold
' test against two point elements, and returns that entry's block id plus two attribute values.
' DetachTreeNode takes such a block id, label and number, filters the entries by them, and writes
' entry fields into two attributes of that block, returning a code for the branch taken. IsNear
' tests two entries against one tolerance, and CollectAttributeValues merges per-id field lists
' into one array of values.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Friend Module MethodHelper
    ''' <summary>
    ''' Returns whether a match was found. blockId, label and number are assigned only on a match,
    ''' so callers must not rely on them when no match is reported. number is Optional ByRef, so a
    ''' caller that omits it gets no value back.
    ''' </summary>
    Public Function FreeView(ByVal point() As Double, ByVal entries As List(Of AssemblyScope), ByRef blockId As ObjectId, ByRef label As String, Optional ByRef number As Integer = 0) As Boolean
        Dim item As Object
        Dim buffer(PackageScope.FreeView(79920) - 1) As Double
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database, doc As Document, found As Boolean = PackageScope.FreeView(79924) <> 0
        found = PackageScope.FreeView(79928) <> 0
        ' Document, Database and Transaction are chained from helper calls, and the outer Finally
        ' disposes the Transaction even when the loop throws.
        doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)
        Dim tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
        Dim attEnum As IEnumerator = Nothing
        Try
            ' Walks entries by index from a start value up to Count minus an offset. On an empty
            ' list no iteration runs and found keeps the value set before the loop.
            For i As Long = PackageScope.FreeView(79932) To CommandFactory.FreeView(entries) - PackageScope.FreeView(79936) Step PackageScope.FreeView(80012)
                Dim entry As AssemblyScope = ToolbarConverter.FreeView(entries, CInt(i))
                ' An entry matches only when both differences pass the threshold test: uriDisposed
                ' against one point element and uriLength against another. Each If turns its test
                ' into 1 or 0, and the two results are combined with a non-short-circuit And.
                If If(Not (TextFileType.FreeView(entry.uriDisposed - point(PackageScope.FreeView(79940))) <= PackageScope.aaa(79944)), 1, 0) = PackageScope.FreeView(79952) And If(Not (TextFileType.FreeView(entry.uriLength - point(PackageScope.FreeView(79956))) <= PackageScope.aaa(79960)), 1, 0) = PackageScope.FreeView(79968) Then
                    blockId = CType(entry.ar, ObjectId)
                    ' The block and then each of its attributes are opened through the same
                    ' transaction, so they stay usable only until that transaction is disposed.
                    Dim blockRef As BlockReference = CType(ControlQueue.FreeView(tr, blockId, CType(PackageScope.FreeView(79972), OpenMode)), BlockReference)
                    Dim attributes As AttributeCollection = SelectionScope.FreeView(blockRef)
                    Try
                        attEnum = ResourceProvider.FreeView(attributes)
                        While Emulator.FreeView(attEnum)
                            item = IconConverter.FreeView(FormAttribute.FreeView(attEnum))
                            Dim attRef As AttributeReference = CType(ControlQueue.FreeView(tr, CType(item, ObjectId), CType(PackageScope.FreeView(79976), OpenMode)), AttributeReference)
                            ' Two attributes are recognised by comparing their
                            ' ComponentEventArgs.FreeView text with fixed strings, and all others
                            ' are skipped. If neither is present, label and number keep the
                            ' caller's values.
                            If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18583), PackageScope.FreeView(79980) <> 0) = PackageScope.FreeView(79984) Then
                                label = DirectoryDesigner.FreeView(attRef)
                            ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18586), PackageScope.FreeView(79988) <> 0) = PackageScope.FreeView(79992) Then
                                ' When BitmapResolver.FreeView matches the attribute text against
                                ' an empty string, a fixed number is used. Otherwise the text is
                                ' converted through ConditionLoader.FreeView.
                                number = If(BitmapResolver.FreeView(DirectoryDesigner.FreeView(attRef), "", PackageScope.FreeView(79996) <> 0) = PackageScope.FreeView(80000), PackageScope.FreeView(80004), ConditionLoader.FreeView(DirectoryDesigner.FreeView(attRef)))
                            End If
                        End While
                    Finally
                        ' The attribute enumerator is disposed before the transaction, and only if
                        ' it implements IDisposable.
                        If TypeOf attEnum Is IDisposable Then ViewResolver.FreeView(TryCast(attEnum, IDisposable))
                    End Try
                    found = PackageScope.FreeView(80008) <> 0
                    ' Exit For stops at the first matching entry, so later entries that would also
                    ' pass the test are never read.
                    Exit For
                End If
            Next i
            ' Reached only when the loop finishes without an exception. The Finally below disposes
            ' the transaction in either case.
            DiskInfo.FreeView(tr)
        Finally
            If tr IsNot Nothing Then ViewResolver.FreeView(tr)
        End Try
        Return found
    End Function

    ''' <summary>
    ''' Returns a code for the write branch taken by the last match that reached one, or the initial
    ''' value if none did. blockId is cast to BlockReference, so it must refer to one.
    ''' </summary>
    Public Function DetachTreeNode(ByVal point() As Double, ByVal entries As List(Of AssemblyScope), ByVal blockId As ObjectId, ByVal label As String, ByVal number As Integer) As Integer
        Dim matches As List(Of AssemblyScope)
        Dim buffer(PackageScope.FreeView(80016) - 1) As Double
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database, doc As Document, proceed As Boolean = CBool(PackageScope.FreeView(80020))
        doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)
        Dim tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
        ' matches keeps only entries whose au compares to label and whose aq equals number or a
        ' fixed value. The lambda captures label and number.
        matches = DeviceSet.FreeView(entries, New Predicate(Of AssemblyScope)(Function(item As AssemblyScope) As Boolean
                                                                              Return BitmapResolver.FreeView(item.au, label, PackageScope.FreeView(157912) <> 0) = PackageScope.FreeView(157916) And (item.aq = number Or item.aq = PackageScope.FreeView(157920))
                                                                          End Function))
        Dim result As Integer = PackageScope.FreeView(80024)
        Dim attEnum As IEnumerator = Nothing
        Dim otherEnum As IEnumerator = Nothing
        Try
            For i As Long = PackageScope.FreeView(80028) To CommandFactory.FreeView(matches) - PackageScope.FreeView(80032) Step PackageScope.FreeView(80128)
                ' proceed is reset for every match and set only by the second label comparison, so
                ' no entry inherits the previous entry's decision.
                proceed = CBool(PackageScope.FreeView(80036))
                Dim entry As AssemblyScope = ToolbarConverter.FreeView(matches, CInt(i))
                If BitmapResolver.FreeView(label, entry.au, PackageScope.FreeView(80040) <> 0) = PackageScope.FreeView(80044) Then
                    proceed = CBool(PackageScope.FreeView(80048))
                End If
                If proceed Then
                    ' The block is reopened through the same transaction on every match that
                    ' proceeds.
                    Dim blockRef As BlockReference = CType(ControlQueue.FreeView(tr, blockId, CType(PackageScope.FreeView(80052), OpenMode)), BlockReference)
                    Dim attributes As AttributeCollection = SelectionScope.FreeView(blockRef)
                    ' First branch: PluginHelper.FreeView relates entry.ar to blockId, and aq is
                    ' one of two fixed values. It writes uriDisposed and uriLength, each passed
                    ' through StubList.FreeView, into the two attributes named by fixed strings.
                    If PluginHelper.FreeView(CType(entry.ar, ObjectId), blockId) And (entry.aq = PackageScope.FreeView(80056) Or entry.aq = PackageScope.FreeView(80060)) Then
                        ' result is set per match, so a later match that takes either branch
                        ' overwrites it.
                        result = PackageScope.FreeView(80064)
                        Try
                            attEnum = ResourceProvider.FreeView(attributes)
                            While Emulator.FreeView(attEnum)
                                Dim attObj As Object = IconConverter.FreeView(FormAttribute.FreeView(attEnum))
                                Dim attRef As AttributeReference = CType(ControlQueue.FreeView(tr, CType(attObj, ObjectId), CType(PackageScope.FreeView(80068), OpenMode)), AttributeReference)
                                If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18611), PackageScope.FreeView(80072) <> 0) = PackageScope.FreeView(80076) Then
                                    DialogType.FreeView(attRef, StubList.FreeView(entry.uriDisposed))
                                ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18616), PackageScope.FreeView(80080) <> 0) = PackageScope.FreeView(80084) Then
                                    DialogType.FreeView(attRef, StubList.FreeView(entry.uriLength))
                                End If
                            End While
                        Finally
                            If TypeOf attEnum Is IDisposable Then ViewResolver.FreeView(TryCast(attEnum, IDisposable))
                        End Try
                    ElseIf StubToken.FreeView(CType(entry.ar, ObjectId), blockId) And (If(IconSet.abh(label) = PackageScope.aaa(80088), 1, 0) = PackageScope.FreeView(80096) And CommandFactory.FreeView(matches) = PackageScope.FreeView(80100)) Then
                        ' This second branch runs only when the first did not. It needs
                        ' StubToken.FreeView to relate entry.ar to blockId, IconSet.abh(label) to
                        ' meet a fixed value, and matches to have a fixed count. It sets a
                        ' different result code and then makes the same two attribute writes.
                        result = PackageScope.FreeView(80104)
                        Try
                            otherEnum = ResourceProvider.FreeView(attributes)
                            While Emulator.FreeView(otherEnum)
                                Dim attObj As Object = IconConverter.FreeView(FormAttribute.FreeView(otherEnum))
                                Dim attRef As AttributeReference = CType(ControlQueue.FreeView(tr, CType(attObj, ObjectId), CType(PackageScope.FreeView(80108), OpenMode)), AttributeReference)
                                If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18611), PackageScope.FreeView(80112) <> 0) = PackageScope.FreeView(80116) Then
                                    DialogType.FreeView(attRef, StubList.FreeView(entry.uriDisposed))
                                ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18616), PackageScope.FreeView(80120) <> 0) = PackageScope.FreeView(80124) Then
                                    DialogType.FreeView(attRef, StubList.FreeView(entry.uriLength))
                                End If
                            End While
                        Finally
                            ' The second enumerator is disposed in the same way as the first one.
                            If TypeOf otherEnum Is IDisposable Then ViewResolver.FreeView(TryCast(otherEnum, IDisposable))
                        End Try
                    End If
                End If
            Next i
            ' Reached only when every match was processed without an exception.
            DiskInfo.FreeView(tr)
        Finally
            If tr IsNot Nothing Then ViewResolver.FreeView(tr)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Both the uriDisposed and uriLength differences must be strictly below one tolerance. Because
    ''' And does not short-circuit, both tests are always evaluated, and failing either one returns
    ''' the other constant.
    ''' </summary>
    Private Function IsNear(ByVal first As AssemblyScope, ByVal second As AssemblyScope) As Boolean
        Dim tolerance As Double = PackageScope.aaa(83288)
        If TextFileType.FreeView(first.uriDisposed - second.uriDisposed) < tolerance And TextFileType.FreeView(first.uriLength - second.uriLength) < tolerance Then
            Return PackageScope.FreeView(83296) <> 0
        Else
            Return PackageScope.FreeView(83300) <> 0
        End If
    End Function

    ''' <summary>
    ''' ids must enumerate ObjectId values. flags and values are replaced by new arrays, so any
    ''' arrays the caller passed are discarded. With no ids, values holds only Nothing elements and
    ''' flags only zeros.
    ''' </summary>
    Private Sub CollectAttributeValues(ByVal ids As Object, ByRef flags() As Integer, ByRef values() As Object)
        ' numbers and objects are created once and shared by every DeploymentAttribute.FreeView
        ' call. values are read from objects after each call, so they reflect whatever that call
        ' leaves in the list.
        Dim firstPass As Boolean, objects As List(Of Object), numbers As List(Of Integer) = EmulatorInfo.FreeView()
        objects = DiskType.FreeView()
        ReDim values(PackageScope.FreeView(83304) - 1)
        ReDim flags(PackageScope.FreeView(83308) - 1)
        firstPass = CBool(PackageScope.FreeView(83312))
        Dim index As Integer
        Dim idEnum As IEnumerator = Nothing
        Try
            idEnum = ActivatorManager.FreeView(CType(ids, IEnumerable))
            While Emulator.FreeView(idEnum)
                Dim id As ObjectId = CType(FormAttribute.FreeView(idEnum), ObjectId)
                Dim fields As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), id, numbers, objects)
                ' flags get the same fixed values for every id, so their final content does not
                ' depend on the ids.
                flags(PackageScope.FreeView(83316)) = PackageScope.FreeView(83320)
                flags(PackageScope.FreeView(83324)) = PackageScope.FreeView(83328)
                flags(PackageScope.FreeView(83332)) = PackageScope.FreeView(83336)
                flags(PackageScope.FreeView(83340)) = PackageScope.FreeView(83344)
                flags(PackageScope.FreeView(83348)) = PackageScope.FreeView(83352)
                flags(PackageScope.FreeView(83356)) = PackageScope.FreeView(83360)
                flags(PackageScope.FreeView(83364)) = PackageScope.FreeView(83368)
                flags(PackageScope.FreeView(83372)) = PackageScope.FreeView(83376)
                flags(PackageScope.FreeView(83380)) = PackageScope.FreeView(83384)
                ' The first id fills each slot from objects with no comparison. Do...Loop While
                ' runs its body at least once and covers the start index through the end index
                ' inclusive.
                If firstPass Then
                    index = PackageScope.FreeView(83388)
                    Do
                        values(index) = IconConverter.FreeView(ClientEditor.FreeView(objects, index))
                        index = index + PackageScope.FreeView(83392)
                    Loop While index <= PackageScope.FreeView(83396)
                    firstPass = CBool(PackageScope.FreeView(83400))
                Else
                    index = PackageScope.FreeView(83404)
                    Do
                        ' For each later id, a slot takes the new object when FormHelper.FreeView
                        ' accepts the pair of stored and new values, and becomes an empty string
                        ' otherwise. With ids A then B, a slot holds A's value, then either B's
                        ' value or "". A blanked slot is compared again on every following id.
                        values(index) = IconConverter.FreeView(If(FormHelper.FreeView(values(index), ClientEditor.FreeView(objects, index), PackageScope.FreeView(83408) <> 0), ClientEditor.FreeView(objects, index), ""))
                        index = index + PackageScope.FreeView(83412)
                    Loop While index <= PackageScope.FreeView(83416)
                End If
            End While
        Finally
            ' The id enumerator is disposed only if it implements IDisposable.
            If TypeOf idEnum Is IDisposable Then ViewResolver.FreeView(TryCast(idEnum, IDisposable))
        End Try
    End Sub
End Module
