' Decides and records a pass/fail state that three routines share through the AddinManager fields
' ek, em and eo, with nearly every constant and branch taken from DirectorySet.NavigateReference
' lookups. NavigateReference() picks which of CloseToolbox and PublishBuilder to run from two
' module flags, and each flag is overwritten by the result of its routine. The XmlDocument
' overload turns three document nodes into two dates and a count, then either shows a message box
' or updates a node and stores a transformed copy of the document with three dates. The string
' overload rebuilds a string piece by piece.
Imports System.Xml

Partial Module Directory

    ''' <summary>
    ''' Starts from a lookup value, then holds the last CloseToolbox result, which later calls use
    ''' to decide whether to rerun it.
    ''' </summary>
    Private pathPosition As Boolean = DirectorySet.NavigateReference(102192) <> 0

    ''' <summary>
    ''' Same role as pathPosition, but for PublishBuilder.
    ''' </summary>
    Private containerSet As Boolean = DirectorySet.NavigateReference(102196) <> 0

    Friend Function NavigateReference() As Boolean

        ' Each flag becomes 0 or 1 so it can be compared with integer lookups; VB's Or and And do
        ' not short-circuit, so every lookup in this condition is evaluated.
        If (If(pathPosition, 1, 0) = DirectorySet.NavigateReference(101720) Or If(AddinManager.ek, 1, 0) = DirectorySet.NavigateReference(101724)) And (If(containerSet, 1, 0) = DirectorySet.NavigateReference(101728) Or AddinManager.ek) Then

            AddinManager.em = ""

            ' If CloseToolbox fails, em is cleared again and PublishBuilder gets its turn,
            ' returning only on success.
            pathPosition = CloseToolbox()
            If pathPosition Then Return True

            If pathPosition = False Then
                AddinManager.em = ""
            End If

            containerSet = PublishBuilder()
            If containerSet Then Return containerSet
        Else

            ' pathPosition is tested first, so when both flags are set only CloseToolbox reruns.
            If pathPosition Then
                pathPosition = CloseToolbox()
                Return pathPosition
            End If

            If containerSet = True Then
                containerSet = PublishBuilder()
                Return containerSet
            End If
        End If

        ' Fallback result when no routine was run or none returned True.
        Return DirectorySet.NavigateReference(101732) <> 0
    End Function

    ''' <summary>
    ''' Sets ek, may reset em and eo, then compares adc() with a value derived from em, regenerating
    ''' em and rereading adc() once on mismatch; a second mismatch returns the acz result, a match
    ''' returns ShowConfig's result, also kept in eo.
    ''' </summary>
    Friend Function CloseToolbox() As Boolean

        AddinManager.ek = DirectorySet.NavigateReference(101736) <> 0

        ' Compares em with an empty string; on a lookup-selected result eo and em are regenerated
        ' before the main check.
        If EmulatorSite.NavigateReference(AddinManager.em, "", DirectorySet.NavigateReference(101740) <> 0) = DirectorySet.NavigateReference(101744) Then
            AddinManager.eo = ImageResolver.acz(DirectorySet.NavigateReference(101748), AddinManager.eo)
            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(101752) <> 0, DirectorySet.NavigateReference(101756) <> 0)
        End If

        ImageResolver.ReduceSelection(ImageResolver.ShowConfig(DirectorySet.NavigateReference(101760), AddinManager.eo))

        Dim sithElement As String = adc()

        ' One retry only: em is regenerated and adc() read again before the deciding comparison.
        If EmulatorSite.NavigateReference(sithElement, RegistryQueue.NavigateReference(AddinManager.em), DirectorySet.NavigateReference(101764) <> 0) <> DirectorySet.NavigateReference(101768) Then
            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(101772) <> 0, DirectorySet.NavigateReference(101776) <> 0)
            sithElement = adc()
        End If

        If EmulatorSite.NavigateReference(sithElement, RegistryQueue.NavigateReference(AddinManager.em), DirectorySet.NavigateReference(101780) <> 0) <> DirectorySet.NavigateReference(101784) Then
            AddinManager.eo = ImageResolver.acz(DirectorySet.NavigateReference(101788), AddinManager.eo)
            Return ImageResolver.acz(DirectorySet.NavigateReference(101792), AddinManager.eo)
        End If

        ' The success path leaves its result in eo, so later calls start from it.
        AddinManager.eo = ImageResolver.ShowConfig(DirectorySet.NavigateReference(101796), AddinManager.eo)
        Return AddinManager.eo
    End Function


    ''' <summary>
    ''' Same steps as CloseToolbox with different lookup keys; a change to one usually needs the
    ''' same change here.
    ''' </summary>
    Friend Function PublishBuilder() As Boolean
        AddinManager.ek = DirectorySet.NavigateReference(101800) <> 0
        If EmulatorSite.NavigateReference(AddinManager.em, "", DirectorySet.NavigateReference(101804) <> 0) = DirectorySet.NavigateReference(101808) Then
            AddinManager.eo = ImageResolver.acz(DirectorySet.NavigateReference(101812), AddinManager.eo)
            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(101816) <> 0, DirectorySet.NavigateReference(101820) <> 0)
        End If

        ImageResolver.ReduceSelection(ImageResolver.ShowConfig(DirectorySet.NavigateReference(101824), AddinManager.eo))

        Dim sithElement As String = adc()

        If EmulatorSite.NavigateReference(sithElement, RegistryQueue.NavigateReference(AddinManager.em), DirectorySet.NavigateReference(101828) <> 0) <> DirectorySet.NavigateReference(101832) Then
            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(101836) <> 0, DirectorySet.NavigateReference(101840) <> 0)
            sithElement = adc()
        End If

        If EmulatorSite.NavigateReference(sithElement, RegistryQueue.NavigateReference(AddinManager.em), DirectorySet.NavigateReference(101844) <> 0) <> DirectorySet.NavigateReference(101848) Then
            AddinManager.eo = ImageResolver.acz(DirectorySet.NavigateReference(101852), AddinManager.eo)
            Return ImageResolver.acz(DirectorySet.NavigateReference(101856), AddinManager.eo)
        End If

        AddinManager.eo = ImageResolver.ShowConfig(DirectorySet.NavigateReference(101860), AddinManager.eo)
        Return AddinManager.eo
    End Function

    ''' <summary>
    ''' counterGeneralSettings refers to the same document, so the first lookup reads the same data
    ''' as the later ones on connectivity.
    ''' </summary>
    Private Function NavigateReference(ByRef connectivity As XmlDocument) As Boolean
        Dim counterGeneralSettings As XmlDocument = connectivity

        Dim activitiesOfferingHost As XmlNode = ImageSettings.NavigateReference(counterGeneralSettings,
                                                                                ImageResolver.act(
                                                                                    DirectorySet.NavigateReference(102060),
                                                                                    DirectorySet.NavigateReference(102064) <> 0))

        ' The first node gives castBrowseTime, the start date used for the elapsed-time part of
        ' variance.
        Dim castBrowseTime As Date = AssemblyEventArgs.NavigateReference(ActivityTable.NavigateReference(activitiesOfferingHost))

        activitiesOfferingHost = ImageSettings.NavigateReference(connectivity,
                                                                 ImageResolver.act(
                                                                     DirectorySet.NavigateReference(102068),
                                                                     DirectorySet.NavigateReference(102072) <> 0))
        Dim serverTime As Date = AssemblyEventArgs.NavigateReference(ActivityTable.NavigateReference(activitiesOfferingHost))

        activitiesOfferingHost = ImageSettings.NavigateReference(connectivity,
                                                                 ImageResolver.act(
                                                                     DirectorySet.NavigateReference(102076),
                                                                     DirectorySet.NavigateReference(102080) <> 0))
        ' The third node gives a count from which the elapsed part is subtracted.
        Dim expirationSeconds As Long = ToolbarService.NavigateReference(ActivityTable.NavigateReference(activitiesOfferingHost))

        ' Key string under which the later reads and writes happen, built with the same MenuType
        ' helper that accumulates the string overload's result.
        Dim hostConnection As String = MenuType.NavigateReference(XmlFileInfo.NavigateReference(ImageResolver.act(DirectorySet.NavigateReference(102084), DirectorySet.NavigateReference(102088) <> 0)), DeviceSite.NavigateReference(25762))
        Dim networkHost As Date = DialogInfo.NavigateReference()

        ' Example: if expirationSeconds is 1000 and the value derived from networkHost and
        ' castBrowseTime is 400, variance is 600.
        Dim variance As Long = expirationSeconds -
            NetworkOptions.NavigateReference(
                AssemblyService.NavigateReference(networkHost, castBrowseTime))


        ' CInt throws OverflowException if variance is outside the Int32 range, and nothing here
        ' catches it.
        AddinManager.container = CInt(variance)

        AddinManager.en = castBrowseTime

        ImageResolver.ReduceSelection(ImageResolver.acz(DirectorySet.NavigateReference(102092), AddinManager.eo))

        ' Three outcomes: the serverTime check wins first, then a low container value; both show a
        ' message and return an acz result without writing anything.
        If DialogCollection.NavigateReference(serverTime, networkHost) > DirectorySet.NavigateReference(102096) Then
            Dim formType As DialogResult = PluginEventArgs.NavigateReference(ImageResolver.act(DirectorySet.NavigateReference(102100), DirectorySet.NavigateReference(102104) <> 0), ImageResolver.act(DirectorySet.NavigateReference(102108), DirectorySet.NavigateReference(102112) <> 0), CType(DirectorySet.NavigateReference(102116), MessageBoxButtons), CType(DirectorySet.NavigateReference(102120), MessageBoxIcon))
            NavigateReference = ImageResolver.acz(DirectorySet.NavigateReference(102124), AddinManager.eo)
        ElseIf AddinManager.container <= DirectorySet.NavigateReference(102128) Then
            Dim formType As DialogResult = PluginEventArgs.NavigateReference(ImageResolver.act(DirectorySet.NavigateReference(102132), DirectorySet.NavigateReference(102136) <> 0), ImageResolver.act(DirectorySet.NavigateReference(102140), DirectorySet.NavigateReference(102144) <> 0), CType(DirectorySet.NavigateReference(102148), MessageBoxButtons), CType(DirectorySet.NavigateReference(102152), MessageBoxIcon))
            NavigateReference = ImageResolver.acz(DirectorySet.NavigateReference(102156), AddinManager.eo)
        Else
            ' Only this branch changes the document: a fourth node is set from networkHost before
            ' the document is transformed.
            activitiesOfferingHost = ImageSettings.NavigateReference(connectivity,
                                                                     ImageResolver.act(
                                                                         DirectorySet.NavigateReference(102160),
                                                                         DirectorySet.NavigateReference(102164) <> 0))

            StoreSite.NavigateReference(activitiesOfferingHost, Activator.NavigateReference(networkHost))

            ImageResolver.ReduceSelection(ImageResolver.ShowConfig(DirectorySet.NavigateReference(102168), AddinManager.eo))

            ' The return value is fixed here, so a failure in the Try block below does not change
            ' it.
            NavigateReference = ImageResolver.ShowConfig(DirectorySet.NavigateReference(102172), AddinManager.eo)

            ' The transformer is keyed from a value derived from em, so the stored text depends on
            ' the em left by the earlier routines.
            Dim encrypt As New StubAttribute(RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(AddinManager.em)), DirectorySet.NavigateReference(102176) <> 0)
            Dim cryptoDatabase As String = encrypt.NavigateReference(OutlineAttribute.NavigateReference(connectivity))

            ' Three dates are read under hostConnection before anything is written, then the
            ' transformed document and those dates are written back; any exception is reported
            ' through PaneInvoker instead of being rethrown.
            Try
                Dim dateTrim As Date = OptionsFactory.NavigateReference(hostConnection)
                Dim dateConditions As Date = ActivatorDictionary.NavigateReference(hostConnection)
                Dim conProbeFrom As Date = ReferenceResolver.NavigateReference(hostConnection)
                ClientAttribute.NavigateReference(hostConnection, RegistryQueue.NavigateReference(cryptoDatabase), AssistantToken.NavigateReference())
                OutlineProvider.NavigateReference(hostConnection, dateTrim)
                AddinSet.NavigateReference(hostConnection, conProbeFrom)
                IconHelper.NavigateReference(hostConnection, dateConditions)
            Catch ex As Exception
                Dim frmType As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
            End Try
        End If
    End Function


    ''' <summary>
    ''' ownerList is passed ByVal, so shortening it inside the loop does not affect the caller; if
    ''' the loop range is empty, the result stays an empty string.
    ''' </summary>
    Private Function NavigateReference(ownerList As String) As String
        Dim iTerminal As Long
        Dim sSeat As String
        NavigateReference = ""
        iTerminal = DiskResolver.NavigateReference(ownerList)
        ' The bounds and step are evaluated once when the loop starts, so shortening ownerList
        ' does not change the pass count, and iTerminal - iCity shrinks on each pass.
        For iCity As Integer = DirectorySet.NavigateReference(102180) To CInt(iTerminal) Step DirectorySet.NavigateReference(102188)
            sSeat = DriveService.NavigateReference(ownerList, DirectorySet.NavigateReference(102184))
            ownerList = ActivatorSerializer.NavigateReference(ownerList, CInt(iTerminal - iCity))
            NavigateReference = MenuType.NavigateReference(NavigateReference, sSeat)
        Next
    End Function
End Module
