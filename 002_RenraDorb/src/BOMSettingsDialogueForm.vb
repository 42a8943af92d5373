' Holds one progress form at a time and drives it, and reads or writes two attributes of drawing
' block references through a transaction on the active document's database. DiskFactory keeps the
' form in a module field: InitComponent replaces and configures it, and UpdateComponent then
' changes text and bar values on that same instance, so it must follow InitComponent.
' ControlSettings matches points against a list of ConfigStream entries by two coordinates within
' a tolerance. SelectItem reads attributes of the first matching block, while SetItem filters the
' list with a ClientContext predicate and writes coordinates into one given block's attributes.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices

Friend Module DiskFactory
    Private pathPosition As Long = 0
    ''' <summary>
    ''' The single form instance both methods act on; it is Nothing until InitComponent first runs.
    ''' </summary>
    Private activeComponent As frmProgress
    ''' <summary>
    ''' Public and untyped, so it holds an Object; it is written from DirectorySet values at init
    ''' and, for active components, on each update.
    ''' </summary>
    Public componentFlag = False
    Public Sub InitComponent(ByVal a As String, ByVal o As Integer, ByVal s As Long)
        ' An earlier form is handed to AssemblyProvider before the field is overwritten, so a
        ' second InitComponent call leaves this module pointing only at the new instance.
        If activeComponent IsNot Nothing Then
            AssemblyProvider.NavigateReference(activeComponent)
        End If
        activeComponent = New frmProgress()
        ResourceResolver.NavigateReference(activeComponent, a)
        ' active is fixed here for the component's life and later decides whether UpdateComponent may
        ' change componentFlag.
        activeComponent.active = DirectorySet.NavigateReference(75524) <> 0
        componentFlag = DirectorySet.NavigateReference(75528) <> 0

        ' The three ProgressBar1 values are set before DialogLayout runs, so it sees the fully
        ' configured component.
        XmlFileStream.NavigateReference(activeComponent.ProgressBar1, DirectorySet.NavigateReference(75532))
        DeviceQueue.NavigateReference(activeComponent.ProgressBar1, o)
        IconSite.NavigateReference(activeComponent.ProgressBar1, s)
        DialogLayout.NavigateReference(activeComponent)
    End Sub

    Public Sub UpdateComponent(ByVal a As String, ByVal o As Integer, ByVal s As Long, ByVal x As Long)
        ' The next line reads activeComponent.ProgressBar1, so InitComponent must have run first;
        ' with the field still Nothing that access throws NullReferenceException.
        ResourceResolver.NavigateReference(activeComponent, a)
        IconSite.NavigateReference(activeComponent.ProgressBar1, s)
        ' The call that took x is retried with s when it throws any exception, so an x the bar
        ' rejects falls back to s; a failure in the retry is not caught.
        Try
            XmlFileStream.NavigateReference(activeComponent.ProgressBar1, x)
        Catch ex As System.Exception
            XmlFileStream.NavigateReference(activeComponent.ProgressBar1, s)
        End Try
        ' componentFlag changes here only for components whose active was set at init.
        If activeComponent.active Then
            componentFlag = DirectorySet.NavigateReference(75572) <> 0
        End If

        ' AddinManager.acd runs after every update, whether or not componentFlag changed.
        AddinManager.acd()
    End Sub
End Module

Friend Module ControlSettings
    ''' <summary>
    ''' Returns whether an entry of acceptableCorner lies on pointSet; on a hit it sets acceptableID
    ''' to that entry's h and fills attributeText and attributeNumber from the block's attributes,
    ''' leaving them unchanged when no tag matches.
    ''' </summary>
    Public Function SelectItem(ByVal pointSet As Double(), ByVal acceptableCorner As List(Of ConfigStream), ByRef acceptableID As ObjectId, ByRef attributeText As String, Optional ByRef attributeNumber As Integer = 0) As Boolean
        Dim sumN(DirectorySet.NavigateReference(75584) - 1) As Double
        Dim bl2 As BlockReference, att2 As AttributeReference


        ' lsSuccess is assigned twice before use; only the second DirectorySet lookup counts, and
        ' that value is the result when no entry matches.
        Dim lsSuccess As Boolean = DirectorySet.NavigateReference(75588) <> 0
        lsSuccess = DirectorySet.NavigateReference(75592) <> 0

        Dim adoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(adoc)
        ' Opening the transaction in Using disposes it even if an attribute read throws;
        ' ResourceEventArgs receives it only after the scan.
        Using trans As Teigha.DatabaseServices.Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For i As Long = DirectorySet.NavigateReference(75596) To PluginProvider.NavigateReference(acceptableCorner) - DirectorySet.NavigateReference(75600) Step DirectorySet.NavigateReference(75676)
                Dim acceptableOne As ConfigStream = BuilderCollection.NavigateReference(acceptableCorner, CInt(i))
                ' Each stored coordinate goes through PathOptions against one element of pointSet
                ' and is tested with <= against a tolerance from DirectorySet.zv; both tests must
                ' pass, and And evaluates both sides even when the first already fails.
                If (If(Not (PathOptions.NavigateReference(acceptableOne.pathPosition - pointSet(DirectorySet.NavigateReference(75604))) <= DirectorySet.zv(75608)), 1, 0) = DirectorySet.NavigateReference(75616)) And (If(Not (PathOptions.NavigateReference(acceptableOne.uriCache - pointSet(DirectorySet.NavigateReference(75620))) <= DirectorySet.zv(75624)), 1, 0) = DirectorySet.NavigateReference(75632)) Then
                    acceptableID = acceptableOne.h
                    bl2 = TreeNodeResolver.NavigateReference(trans, acceptableID, CType(DirectorySet.NavigateReference(75636), Teigha.DatabaseServices.OpenMode))
                    Dim atrc = ToolbarInfo.NavigateReference(bl2)
                    For Each attId As Object In atrc
                        att2 = TreeNodeResolver.NavigateReference(trans, attId, CType(DirectorySet.NavigateReference(75640), Teigha.DatabaseServices.OpenMode))

                        ' Tags are tested with EmulatorSite against two fixed DeviceSite strings;
                        ' ElseIf lets one attribute feed only one output, and a later attribute
                        ' with the same tag overwrites an earlier one.
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(75644) <> 0) = DirectorySet.NavigateReference(75648) Then
                            attributeText = SelectionEventArgs.NavigateReference(att2)

                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13894), DirectorySet.NavigateReference(75652) <> 0) = DirectorySet.NavigateReference(75656) Then

                            ' An empty attribute value takes a fixed number from DirectorySet
                            ' instead of going to XmlFileSettings, so a blank never reaches that
                            ' conversion.
                            attributeNumber = If(EmulatorSite.NavigateReference(SelectionEventArgs.NavigateReference(att2), "", DirectorySet.NavigateReference(75660) <> 0) = DirectorySet.NavigateReference(75664), DirectorySet.NavigateReference(75668), XmlFileSettings.NavigateReference(SelectionEventArgs.NavigateReference(att2)))

                        End If

                    Next

                    lsSuccess = DirectorySet.NavigateReference(75672) <> 0

                    ' Exit For stops at the first entry that passes, so if several entries lie on
                    ' the same point only the earliest in list order is read.
                    Exit For
                End If
            Next
            ResourceEventArgs.NavigateReference(trans)
        End Using
        Return lsSuccess
    End Function

    'This does a potentially destructive editing. you better know what you are doing!

    Public Function SetItem(ByVal pointSet As Double(), ByVal acceptableCorner As List(Of ConfigStream), ByVal assemblyContext As ObjectId, ByVal pathPosition As String, ByVal optionSet As Integer) As Integer
        ' The predicate object gets both fields before DomainAttribute is called with IsMatch,
        ' since IsMatch reads them for every entry.
        Dim locManagerSet As New ClientContext()
        locManagerSet.optionSet = optionSet
        locManagerSet.pathPosition = pathPosition

        Dim acceptableCloud As List(Of ConfigStream)
        Dim sumN(DirectorySet.NavigateReference(75680) - 1) As Double
        Dim bl2 As BlockReference, att2 As AttributeReference
        Dim nPosFound As Integer

        Dim lsSuccessfulReading As Boolean = DirectorySet.NavigateReference(75684) <> 0

        Dim adoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(adoc)
        ' trans is created outside the Using statement, but the Using block below still disposes
        ' it when the loop ends or throws.
        Dim trans As Teigha.DatabaseServices.Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))

        acceptableCloud = DomainAttribute.NavigateReference(acceptableCorner, AddressOf locManagerSet.IsMatch)
        ' nPosFound is replaced only when one of the two write branches runs, so this starting
        ' value is the result when nothing was written.
        nPosFound = DirectorySet.NavigateReference(75688)

        Dim acceptableOne As ConfigStream
        Using trans
            For i As Long = DirectorySet.NavigateReference(75692) To PluginProvider.NavigateReference(acceptableCloud) - DirectorySet.NavigateReference(75696) Step DirectorySet.NavigateReference(75792)

                ' The flag is reset at the start of each pass, so one entry's name check never
                ' carries over to the next.
                lsSuccessfulReading = DirectorySet.NavigateReference(75700) <> 0
                acceptableOne = BuilderCollection.NavigateReference(acceptableCloud, CInt(i))
                If EmulatorSite.NavigateReference(locManagerSet.pathPosition, acceptableOne.j, DirectorySet.NavigateReference(75704) <> 0) = DirectorySet.NavigateReference(75708) Then
                    lsSuccessfulReading = DirectorySet.NavigateReference(75712) <> 0
                End If

                If lsSuccessfulReading Then


                    ' The same block, assemblyContext, is reopened on every pass, so writes from a
                    ' later matching entry overwrite those of an earlier one; the loop does not
                    ' stop at the first write.
                    bl2 = TreeNodeResolver.NavigateReference(trans, assemblyContext, CType(DirectorySet.NavigateReference(75716), Teigha.DatabaseServices.OpenMode))
                    Dim atrc = ToolbarInfo.NavigateReference(bl2)

                    ' First branch: ProjectLoader on the entry's h and the block id, plus g equal
                    ' to one of two fixed values; the entry's pathPosition and uriCache pass
                    ' through CommandInvoker and go into the two tagged attributes.
                    If ProjectLoader.NavigateReference(acceptableOne.h, assemblyContext) And (acceptableOne.g = DirectorySet.NavigateReference(75720) Or acceptableOne.g = DirectorySet.NavigateReference(75724)) Then
                        nPosFound = DirectorySet.NavigateReference(75728)
                        For Each attId As Object In atrc
                            att2 = TreeNodeResolver.NavigateReference(trans, attId, CType(DirectorySet.NavigateReference(75732), Teigha.DatabaseServices.OpenMode))

                            If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(75736) <> 0) = DirectorySet.NavigateReference(75740) Then
                                DockingPaneList.NavigateReference(att2, CommandInvoker.NavigateReference(acceptableOne.pathPosition))

                            ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(75744) <> 0) = DirectorySet.NavigateReference(75748) Then

                                DockingPaneList.NavigateReference(att2, CommandInvoker.NavigateReference(acceptableOne.uriCache))

                            End If
                        Next
                        ' Continue For skips the second branch, so one entry writes the block at
                        ' most once per pass.
                        Continue For
                    End If

                    ' Second branch uses SolutionFactory instead of ProjectLoader and also needs a
                    ' DatabaseDictionary.aay test on the requested name and the filtered list
                    ' having a fixed count, so it depends on how many entries survived the filter.
                    If SolutionFactory.NavigateReference(acceptableOne.h, assemblyContext) And ((If(DatabaseDictionary.aay(locManagerSet.pathPosition) = DirectorySet.zv(75752), 1, 0) = DirectorySet.NavigateReference(75760)) And PluginProvider.NavigateReference(acceptableCloud) = DirectorySet.NavigateReference(75764)) Then
                        nPosFound = DirectorySet.NavigateReference(75768)
                        For Each attId As Object In atrc
                            att2 = TreeNodeResolver.NavigateReference(trans, attId, CType(DirectorySet.NavigateReference(75772), Teigha.DatabaseServices.OpenMode))

                            If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(75776) <> 0) = DirectorySet.NavigateReference(75780) Then
                                DockingPaneList.NavigateReference(att2, CommandInvoker.NavigateReference(acceptableOne.pathPosition))

                            ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(att2), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(75784) <> 0) = DirectorySet.NavigateReference(75788) Then

                                DockingPaneList.NavigateReference(att2, CommandInvoker.NavigateReference(acceptableOne.uriCache))

                            End If
                        Next
                    End If

                End If
            Next
            ResourceEventArgs.NavigateReference(trans)


        End Using


        Return nPosFound
    End Function

    ''' <summary>
    ''' Same two-coordinate test as SelectItem but with strict &lt; against its own tolerance; a
    ''' difference exactly equal to tol fails here, while SelectItem compares with &lt;=.
    ''' </summary>
    Private Function oEquals(ByVal c1 As ConfigStream, ByVal c2 As ConfigStream) As Boolean
        Dim tol As Double = DirectorySet.zv(78952)
        If ((PathOptions.NavigateReference(c1.pathPosition - c2.pathPosition) < tol) And (PathOptions.NavigateReference(c1.uriCache - c2.uriCache) < tol)) Then
            Return DirectorySet.NavigateReference(78960) <> 0
        Else
            Return DirectorySet.NavigateReference(78964) <> 0
        End If
    End Function

    ''' <summary>
    ''' Allocates fresh numVals and valVals, then walks objVal as ObjectIds; if objVal has no items
    ''' the loop never runs, numVals stays all zeros and every valVals slot stays Nothing.
    ''' </summary>
    Private Sub GetCivValues(ByVal objVal As Object, ByRef numVals() As Integer, ByRef valVals() As Object)
        Dim bValFound As Boolean
        Dim ValVar As List(Of Integer) = ComponentFactory.NavigateReference()
        Dim LocVar As List(Of Object) = MemoryCollection.NavigateReference()
        valVals = New Object(DirectorySet.NavigateReference(78968) - 1) {}
        numVals = New Integer(DirectorySet.NavigateReference(78972) - 1) {}
        bValFound = DirectorySet.NavigateReference(78976) <> 0
        ' objVal is typed Object, so For Each binds late and each item is converted to ObjectId.
        For Each objId As ObjectId In objVal
            Dim ObjListVal As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), objId, ValVar, LocVar)
            ' These fixed values are written again on every pass, so numVals ends the same for any
            ' non-empty objVal.
            numVals(DirectorySet.NavigateReference(78980)) = DirectorySet.NavigateReference(78984)
            numVals(DirectorySet.NavigateReference(78988)) = DirectorySet.NavigateReference(78992)
            numVals(DirectorySet.NavigateReference(78996)) = DirectorySet.NavigateReference(79000)
            numVals(DirectorySet.NavigateReference(79004)) = DirectorySet.NavigateReference(79008)
            numVals(DirectorySet.NavigateReference(79012)) = DirectorySet.NavigateReference(79016)
            numVals(DirectorySet.NavigateReference(79020)) = DirectorySet.NavigateReference(79024)
            numVals(DirectorySet.NavigateReference(79028)) = DirectorySet.NavigateReference(79032)
            numVals(DirectorySet.NavigateReference(79036)) = DirectorySet.NavigateReference(79040)
            numVals(DirectorySet.NavigateReference(79044)) = DirectorySet.NavigateReference(79048)
            ' The bValFound branch copies LocVar slot by slot and then resets the flag from
            ' DirectorySet; the other branch keeps a slot only when EmulatorType accepts it
            ' against the same LocVar slot and otherwise stores an empty string, which later
            ' passes then compare against.
            If bValFound Then
                For i As Integer = DirectorySet.NavigateReference(79052) To DirectorySet.NavigateReference(79060) Step DirectorySet.NavigateReference(79056)
                    valVals(i) = CommandAttribute.NavigateReference(LocVar, i)
                Next
                bValFound = DirectorySet.NavigateReference(79064) <> 0
            Else
                For i As Integer = DirectorySet.NavigateReference(79068) To DirectorySet.NavigateReference(79080) Step DirectorySet.NavigateReference(79076)
                    valVals(i) = If(EmulatorType.NavigateReference(valVals(i), CommandAttribute.NavigateReference(LocVar, i), DirectorySet.NavigateReference(79072) <> 0), CommandAttribute.NavigateReference(LocVar, i), "")
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Predicate holder for DomainAttribute: IsMatch passes an entry whose j matches pathPosition
    ''' under EmulatorSite and whose g equals optionSet or one fixed DirectorySet value.
    ''' </summary>
    Friend Class ClientContext
        Public pathPosition As String
        Public optionSet As Integer
        Public Function IsMatch(ByVal a As ConfigStream) As Boolean
            ' And is not short-circuit here, so the g test is evaluated even when the name test
            ' fails.
            Return EmulatorSite.NavigateReference(a.j, Me.pathPosition, DirectorySet.NavigateReference(157908) <> 0) = DirectorySet.NavigateReference(157912) And (a.g = Me.optionSet Or a.g = DirectorySet.NavigateReference(157916))
        End Function
    End Class
End Module
