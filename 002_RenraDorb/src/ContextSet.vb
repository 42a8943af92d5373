' Builds one ActivityDesigner record for each step over a list of Teigha ObjectIds, and gives each
' record a list of ConfigStream entries derived from that object. Entries not found in the
' per-object list are resolved against the caller's ocadData list. aci then tests whether a record
' list already holds a record with a matching ak. The last NavigateReference flattens the entry
' lists of many records into one list and filters them on their j field. Loop bounds, steps and
' Boolean flags all come from DirectorySet.NavigateReference.
Imports Teigha.DatabaseServices

Friend Module ContextSet
    Public Function NavigateReference(ByVal editor As System.Collections.Generic.List(Of ObjectId), ByVal ocadData As System.Collections.Generic.List(Of ConfigStream)) As System.Collections.Generic.List(Of ActivityDesigner)
        Dim recordCount As Long

        Dim result As System.Collections.Generic.List(Of ActivityDesigner) = PageSite.NavigateReference()

        Dim startDefine As Long
        For startDefine = DirectorySet.NavigateReference(86776) To Server.NavigateReference(editor) - DirectorySet.NavigateReference(86780) Step DirectorySet.NavigateReference(86832)

            Dim objectContainer As System.Collections.Generic.List(Of Object) = MemoryCollection.NavigateReference()
            Dim temp As New ActivityDesigner

            Dim entityId As ObjectId
            Dim symbolData As System.Collections.Generic.List(Of ConfigStream)
            symbolData = DeviceLoader.NavigateReference()

            Dim markerPosition As System.Collections.Generic.List(Of ConfigStream)
            markerPosition = DeviceLoader.NavigateReference()

            Dim handleIndexes As System.Collections.Generic.List(Of Integer) = ComponentFactory.NavigateReference()
            Dim queryResult As System.Collections.Generic.List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(editor, CInt(startDefine)), handleIndexes, objectContainer)

            If File.NavigateReference(objectContainer) > DirectorySet.NavigateReference(86784) Then
                If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(objectContainer, DirectorySet.NavigateReference(86788))), DeviceSite.NavigateReference(598)) Then
                    entityId = BookmarkEventArgs.NavigateReference(editor, CInt(startDefine))
                Else
                    entityId = EmulatorEditor.NavigateReference()
                End If
            Else
                entityId = EmulatorEditor.NavigateReference()
            End If

            markerPosition = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(editor, CInt(startDefine)), "", DirectorySet.NavigateReference(86792) <> 0, DirectorySet.NavigateReference(86796))

            Dim lastMarker As Long = PluginProvider.NavigateReference(markerPosition) - DirectorySet.NavigateReference(86800)

            AddinLayout.NavigateReference(symbolData)

            Dim designerHost As Long
            Dim markerPointer As Long
            Dim configItem As ConfigStream
            ' Each entry of markerPosition yields a fresh ConfigStream that copies its
            ' pathPosition and uriCache and is stamped with this pass's entityId in l.
            For markerPointer = DirectorySet.NavigateReference(86804) To lastMarker Step DirectorySet.NavigateReference(86824)
                configItem = New ConfigStream
                recordCount += DirectorySet.NavigateReference(86808)
                configItem.pathPosition = BuilderCollection.NavigateReference(markerPosition, CInt(markerPointer)).pathPosition
                configItem.uriCache = BuilderCollection.NavigateReference(markerPosition, CInt(markerPointer)).uriCache

                configItem.syncObjectHeader = DirectorySet.zv(86812)
                configItem.l = entityId
                designerHost = AddinManager.ee.CloseToolbox(symbolData, configItem)
                ' The ocadData lookup runs only when the symbolData lookup returns the compared
                ' constant. On success, the ocadData element found at that position is added to
                ' symbolData.
                If designerHost = DirectorySet.NavigateReference(86820) Then
                    Try
                        designerHost = AddinManager.ee.CloseToolbox(ocadData, configItem)
                        Connection.NavigateReference(symbolData, BuilderCollection.NavigateReference(ocadData, CInt(designerHost)))
                    Catch ex As System.Exception
                        ResourceLoader.NavigateReference(ex)
                        configItem.j = DeviceSite.NavigateReference(16559)
                        Connection.NavigateReference(symbolData, configItem)
                        RegistryLoader.NavigateReference()
                    End Try

                End If
            Next
            ' symbolData is replaced by Toolbox's result before it is stored, so temp.pathPosition
            ' holds that returned list.
            symbolData = Toolbox.NavigateReference(symbolData)

            OptionsResolver.NavigateReference(symbolData, BookmarkEventArgs.NavigateReference(editor, CInt(startDefine)))
            temp.pathPosition = symbolData

            ' When objectContainer is not large enough, al keeps its default value.
            If File.NavigateReference(objectContainer) > DirectorySet.NavigateReference(86828) Then
                temp.al = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(objectContainer, DirectorySet.NavigateReference(86828)))
            End If
            temp.ak = BookmarkEventArgs.NavigateReference(editor, CInt(startDefine))

            PcitureTable.NavigateReference(result, temp)
        Next
        Return result

    End Function

    Friend Function aci(ByVal symbolData As System.Collections.Generic.List(Of ActivityDesigner), ByVal rule As ActivityDesigner) As Boolean
        Dim index As Integer
        For index = DirectorySet.NavigateReference(87420) To IconScope.NavigateReference(symbolData) - DirectorySet.NavigateReference(87424) Step DirectorySet.NavigateReference(87436)
            If EmulatorType.NavigateReference(PluginStack.NavigateReference(symbolData, index).ak, rule.ak, DirectorySet.NavigateReference(87428) <> 0) Then
                Return DirectorySet.NavigateReference(87432) <> 0
            End If
        Next
        Return DirectorySet.NavigateReference(87440) <> 0
    End Function

    Friend Function NavigateReference(ByVal symbolData As System.Collections.Generic.List(Of ActivityDesigner)) As System.Collections.Generic.List(Of ConfigStream)
        Dim result As System.Collections.Generic.List(Of ConfigStream) = DeviceLoader.NavigateReference()

        Dim i As Integer
        For i = DirectorySet.NavigateReference(87444) To IconScope.NavigateReference(symbolData) - DirectorySet.NavigateReference(87448) Step DirectorySet.NavigateReference(87464)

            Dim dynamicData As ActivityDesigner = PluginStack.NavigateReference(symbolData, i)

            Dim j As Integer
            For j = DirectorySet.NavigateReference(87452) To PluginProvider.NavigateReference(dynamicData.pathPosition) - DirectorySet.NavigateReference(87456) Step DirectorySet.NavigateReference(87460)

                Dim configItem As ConfigStream = BuilderCollection.NavigateReference(dynamicData.pathPosition, j)
                If Not DiskHelper.NavigateReference(configItem.j, DeviceSite.NavigateReference(3104)) Then
                    Connection.NavigateReference(result, configItem)
                End If
            Next
        Next
        Return result
    End Function
End Module
