''' <summary>
''' Builds a list of OutlineSettings from a list of object ids, walking each id, gathering its
''' setting streams and matching each stream against the current settings. When a match call returns
''' a particular value, fallbackStreams is searched instead. Each id's results go into one
''' OutlineSettings, which is handed with st to MenuQueue.NavigateReference. The list st is obtained
''' once at the start and returned at the end.
''' </summary>
Module DatabaseHelper


    Friend Function NavigateReference(ByVal objectIds As List(Of Teigha.DatabaseServices.ObjectId), ByVal fallbackStreams As List(Of ConfigStream)) As List(Of OutlineSettings)

        Dim x As Long

        Dim y As Long
        Dim m As Long
        Dim add As New OutlineSettings
        Dim added As Teigha.DatabaseServices.ObjectId

        Dim settings2 As New List(Of ConfigStream)
        Dim attValues2 As New List(Of Object)
        Dim settings As New List(Of ConfigStream)
        Dim settingNames As New List(Of Integer)


        Dim st As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()

        'just pass the Store so it will be disposed of
        FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(objectIds, 0), settingNames, attValues2)

        ' The bounds and step come from DirectorySet lookups, and the upper bound is derived from
        ' the size of objectIds, so which ids are visited depends on those lookups.
        For i As Long = DirectorySet.NavigateReference(150056) To Server.NavigateReference(objectIds) - DirectorySet.NavigateReference(150060) Step DirectorySet.NavigateReference(150104)

            ' Each pass resets these collections so nothing from the previous id carries into this
            ' id's OutlineSettings.
            attValues2 = MemoryCollection.NavigateReference
            add = New OutlineSettings


            settings2 = DeviceLoader.NavigateReference

            settings = DeviceLoader.NavigateReference

            settingNames = ComponentFactory.NavigateReference

            'populate attvalues and settingnames
            attValues2 = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(objectIds, i), settingNames, attValues2)

            settings2 = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(objectIds, i), "", DirectorySet.NavigateReference(150064) <> 0, DirectorySet.NavigateReference(150068))
            ' y is derived from the size of settings2 and bounds the inner loop over its entries.
            y = PluginProvider.NavigateReference(settings2) - DirectorySet.NavigateReference(150072)

            AddinLayout.NavigateReference(settings)

            Dim cs As ConfigStream
            For e As Long = DirectorySet.NavigateReference(150076) To y Step DirectorySet.NavigateReference(150096)

                cs = Nothing

                m = m + DirectorySet.NavigateReference(150080)

                ' Only pathPosition and uriCache come from the settings2 entry; the remaining
                ' fields are set below.
                cs.pathPosition = BuilderCollection.NavigateReference(settings2, e).pathPosition

                cs.uriCache = BuilderCollection.NavigateReference(settings2, e).uriCache

                cs.syncObjectHeader = DirectorySet.zv(150084)
                cs.l = added

                x = AddinManager.ee.CloseToolbox(settings, cs)

                ' On this result the same stream is looked up in fallbackStreams, and the entry
                ' found there is passed with settings to Connection.NavigateReference.
                If x = DirectorySet.NavigateReference(150092) Then
                    'FIXBUG: 14001

                    Try
                        x = AddinManager.ee.CloseToolbox(fallbackStreams, cs)


                        Connection.NavigateReference(settings, BuilderCollection.NavigateReference(fallbackStreams, x))
                    Catch ex As Exception
                        ResourceLoader.NavigateReference(ex)
                        RegistryLoader.NavigateReference()
                    End Try

                End If

            Next

            settings = Toolbox.NavigateReference(settings)

            OptionsResolver.NavigateReference(settings, BookmarkEventArgs.NavigateReference(objectIds, i))

            ' add gathers the processed settings, a value taken from attValues2, and the current
            ' id.
            add.NavigateReference = settings


            add.az = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(attValues2, DirectorySet.NavigateReference(150100)))

            add.pathPosition = BookmarkEventArgs.NavigateReference(objectIds, i)


            MenuQueue.NavigateReference(st, add)

        Next


        Return st

    End Function

End Module
