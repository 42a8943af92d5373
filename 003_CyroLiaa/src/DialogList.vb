Imports System.Xml
Imports CyroLia.a.FILES.Classes
Imports System.Windows.Forms

Partial Module DialogList
    ''' <summary>
    ''' Both flags are set once, on the module's first use, from SolutionSite.ReduceProject values
    ''' compared with zero. The functions below overwrite them with the results of their checks.
    ''' </summary>
    Private lockInitialized As Boolean = SolutionSite.ReduceProject(4312) <> 0
    Private logSet As Boolean = SolutionSite.ReduceProject(4316) <> 0

    ''' <summary>
    ''' Picks which check to run from lockInitialized, logSet and Builder.fk. Whichever check runs
    ''' stores its result back into its own flag, so the next call takes a different branch.
    ''' </summary>
    Friend Function ReduceProject() As Boolean
        ' In this branch OrderBookmark runs first. UnregisterProject runs only when OrderBookmark
        ' returned False, and Builder.fm is cleared before each so neither check sees the other's
        ' value.
        If (If(lockInitialized, 1, 0) = SolutionSite.ReduceProject(3840) Or If(Builder.fk, 1, 0) = SolutionSite.ReduceProject(3844)) And (If(logSet, 1, 0) = SolutionSite.ReduceProject(3848) Or Builder.fk) Then
            Builder.fm = ""
            lockInitialized = OrderBookmark()
            If lockInitialized = True Then
                Return lockInitialized
            End If
            If lockInitialized = False Then
                Builder.fm = ""
            End If
            logSet = UnregisterProject()
            If logSet = True Then
                Return logSet
            End If
        ElseIf lockInitialized = True Then
            ' Reached only when the combined condition fails. A flag that is already True reruns
            ' only its own check.
            lockInitialized = OrderBookmark()
            Return lockInitialized
        ElseIf logSet = True Then
            logSet = UnregisterProject()
            Return logSet
        End If


        ' Result when no check ran, or when the second check in the first branch returned False.
        Return SolutionSite.ReduceProject(3852) <> 0
    End Function
    ''' <summary>
    ''' Sets Builder.fk, then compares aad() with the form of Builder.fm from ActivityDesigner. A
    ''' first mismatch rebuilds Builder.fm and rereads aad(), so a stale value gets exactly one
    ''' retry. A match returns Builder.fo; a second mismatch returns the OptionsInfo.zx result.
    ''' </summary>
    Friend Function OrderBookmark() As Boolean

        Builder.fk = SolutionSite.ReduceProject(3856) <> 0 'проверять доступность не нужно
        ' When Builder.fm compares equal to an empty string, it is regenerated before the
        ' comparisons below use it.
        If DomainManager.ReduceProject(Builder.fm, "", SolutionSite.ReduceProject(3860) <> 0) = SolutionSite.ReduceProject(3864) Then
            Builder.fo = OptionsInfo.zx(SolutionSite.ReduceProject(3868), Builder.fo)
            Builder.fm = ActivityDesigner.ReduceProject(SolutionSite.ReduceProject(3872) <> 0, SolutionSite.ReduceProject(3876) <> 0)
        End If
        OptionsInfo.CloneMemory(OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(3880), Builder.fo))

        Dim st As String = aad()

        ' The rebuild and reread here must stay before the second comparison, or the retry
        ' compares the same values twice.
        If DomainManager.ReduceProject(st, ActivityDesigner.ReduceProject(Builder.fm), SolutionSite.ReduceProject(3884) <> 0) <> SolutionSite.ReduceProject(3888) Then
            Builder.fm = ActivityDesigner.ReduceProject(SolutionSite.ReduceProject(3892) <> 0, SolutionSite.ReduceProject(3896) <> 0)
            st = aad()
        End If
        If DomainManager.ReduceProject(st, ActivityDesigner.ReduceProject(Builder.fm), SolutionSite.ReduceProject(3900) <> 0) <> SolutionSite.ReduceProject(3904) Then
            Builder.fo = OptionsInfo.zx(SolutionSite.ReduceProject(3908), Builder.fo)
            Return OptionsInfo.zx(SolutionSite.ReduceProject(3912), Builder.fo)
        Else
            Builder.fo = OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(3916), Builder.fo)
            Return Builder.fo
        End If

    End Function
    ''' <summary>
    ''' Same steps as OrderBookmark, driven by a different set of SolutionSite values. Change both
    ''' together to keep them in step.
    ''' </summary>
    Friend Function UnregisterProject() As Boolean

        Builder.fk = SolutionSite.ReduceProject(3920) <> 0 'проверять доступность не нужно
        If DomainManager.ReduceProject(Builder.fm, "", SolutionSite.ReduceProject(3924) <> 0) = SolutionSite.ReduceProject(3928) Then
            Builder.fo = OptionsInfo.zx(SolutionSite.ReduceProject(3932), Builder.fo)
            Builder.fm = ActivityDesigner.ReduceProject(SolutionSite.ReduceProject(3936) <> 0, SolutionSite.ReduceProject(3940) <> 0)
        End If
        OptionsInfo.CloneMemory(OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(3944), Builder.fo))

        Dim st As String = aad()

        If DomainManager.ReduceProject(st, ActivityDesigner.ReduceProject(Builder.fm), SolutionSite.ReduceProject(3948) <> 0) <> SolutionSite.ReduceProject(3952) Then
            Builder.fm = ActivityDesigner.ReduceProject(SolutionSite.ReduceProject(3956) <> 0, SolutionSite.ReduceProject(3960) <> 0)
            st = aad()
        End If
        If DomainManager.ReduceProject(st, ActivityDesigner.ReduceProject(Builder.fm), SolutionSite.ReduceProject(3964) <> 0) <> SolutionSite.ReduceProject(3968) Then
            Builder.fo = OptionsInfo.zx(SolutionSite.ReduceProject(3972), Builder.fo)
            Return OptionsInfo.zx(SolutionSite.ReduceProject(3976), Builder.fo)
        Else
            Builder.fo = OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(3980), Builder.fo)
            Return Builder.fo
        End If


    End Function

    ''' <summary>
    ''' Reads two dates and a number from doc, then stores the remaining count in
    ''' Builder.windowHeader and dateTmp1 in Builder.fn. Only the last branch writes to doc and to
    ''' the size-derived target.
    ''' </summary>
    Private Function ReduceProject(ByRef doc As XmlDocument) As Boolean
        Dim dateTmp1, dateTmp2, dateTmp3 As Date
        Dim time1 As Long
        Dim time2, timeIn, timeOut As Date
        Dim size As String
        Dim time0 As Long
        Dim tmpnode As XmlNode
        Dim sofrResults As Boolean

        tmpnode = PageDictionary.ReduceProject(doc, OptionsInfo.zr(SolutionSite.ReduceProject(4180), SolutionSite.ReduceProject(4184) <> 0))
        dateTmp1 = WindowScope.ReduceProject(ReferenceManager.ReduceProject(tmpnode))
        tmpnode = PageDictionary.ReduceProject(doc, OptionsInfo.zr(SolutionSite.ReduceProject(4188), SolutionSite.ReduceProject(4192) <> 0))
        dateTmp2 = WindowScope.ReduceProject(ReferenceManager.ReduceProject(tmpnode))
        tmpnode = PageDictionary.ReduceProject(doc, OptionsInfo.zr(SolutionSite.ReduceProject(4196), SolutionSite.ReduceProject(4200) <> 0))
        time1 = CommandOptions.ReduceProject(ReferenceManager.ReduceProject(tmpnode))

        size = NodeSerializer.ReduceProject(Solution.ReduceProject(OptionsInfo.zr(SolutionSite.ReduceProject(4204), SolutionSite.ReduceProject(4208) <> 0)), VectorDesigner.ReduceProject(3912))


        dateTmp3 = BookmarkTable.ReduceProject()
        ' For example, time1 = 30 with an elapsed result of 12 gives time0 = 18.
        time0 = time1 - PaneDesigner.ReduceProject(StoreCollection.ReduceProject(dateTmp3, dateTmp1))
        Builder.windowHeader = CInt(time0)
        Builder.fn = dateTmp1

        OptionsInfo.CloneMemory(OptionsInfo.zx(SolutionSite.ReduceProject(4212), Builder.fo))
        ' The dateTmp2 test runs first. When it fires, the windowHeader test is skipped even if it
        ' would also fail.
        If BookmarkEventArgs.ReduceProject(dateTmp2, dateTmp3) > SolutionSite.ReduceProject(4216) Then
            Dim dr As DialogResult = TreeNodeConverter.ReduceProject(OptionsInfo.zr(SolutionSite.ReduceProject(4220), SolutionSite.ReduceProject(4224) <> 0), OptionsInfo.zr(SolutionSite.ReduceProject(4228), SolutionSite.ReduceProject(4232) <> 0), CType(SolutionSite.ReduceProject(4236), MessageBoxButtons), CType(SolutionSite.ReduceProject(4240), MessageBoxIcon))
            sofrResults = OptionsInfo.zx(SolutionSite.ReduceProject(4244), Builder.fo)
        ElseIf Builder.windowHeader <= SolutionSite.ReduceProject(4248) Then
            Dim dr As DialogResult = TreeNodeConverter.ReduceProject(OptionsInfo.zr(SolutionSite.ReduceProject(4252), SolutionSite.ReduceProject(4256) <> 0), OptionsInfo.zr(SolutionSite.ReduceProject(4260), SolutionSite.ReduceProject(4264) <> 0), CType(SolutionSite.ReduceProject(4268), MessageBoxButtons), CType(SolutionSite.ReduceProject(4272), MessageBoxIcon))
            sofrResults = OptionsInfo.zx(SolutionSite.ReduceProject(4276), Builder.fo)
        Else
            ' The node is updated with the TextFileList form of dateTmp3 only when both tests
            ' pass.
            tmpnode = PageDictionary.ReduceProject(doc, OptionsInfo.zr(SolutionSite.ReduceProject(4280), SolutionSite.ReduceProject(4284) <> 0))
            OptionsTable.ReduceProject(tmpnode, TextFileList.ReduceProject(dateTmp3))

            OptionsInfo.CloneMemory(OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(4288), Builder.fo))
            sofrResults = OptionsInfo.EnableBookmark(SolutionSite.ReduceProject(4292), Builder.fo)

            Dim makeDEparcel As New IconScope(ActivityDesigner.UnregisterProject(ActivityDesigner.ReduceProject(Builder.fm)), SolutionSite.ReduceProject(4296) <> 0)
            Dim fileParcels As String = makeDEparcel.ReduceProject(Pciture.ReduceProject(doc))
            ' Errors from the calls below are shown through ClientInvoker and then swallowed.
            ' sofrResults keeps the value set above even when the write fails.
            Try
                ' The three values are read from size before ConnectionSet writes to it and
                ' applied again afterwards, so the write must stay between the reads and the three
                ' sets.
                time2 = PaneContext.ReduceProject(size)
                timeIn = ServerEditor.ReduceProject(size)
                timeOut = ViewFactory.ReduceProject(size)

                ConnectionSet.ReduceProject(size, ActivityDesigner.ReduceProject(fileParcels), NetworkLayout.ReduceProject())
                PartitionConverter.ReduceProject(size, time2)
                LineResolver.ReduceProject(size, timeOut)
                ConfigProvider.ReduceProject(size, timeIn)
            Catch ex As Exception
                Dim dr As DialogResult = ClientInvoker.ReduceProject(ServerContext.ReduceProject(ex))
            End Try

        End If
        Return sofrResults
    End Function

    'Разбиение строки_ размера на массив строк
    Private Function ReduceProject(ByVal fileSize As String) As String
        Dim steam As String = ""
        Dim str As String = ""
        Dim len As Long

        ' Each pass takes a piece from the front through SelectionInvoker, shortens fileSize to
        ' len - i, and appends the piece to steam. Start, step and piece length come from
        ' SolutionSite values.
        len = PartitionResolver.ReduceProject(fileSize)
        Dim i As Integer
        For i = SolutionSite.ReduceProject(4300) To len Step SolutionSite.ReduceProject(4308)
            str = SelectionInvoker.ReduceProject(fileSize, SolutionSite.ReduceProject(4304))
            fileSize = BitmapEditor.ReduceProject(fileSize, CInt(len - i))
            steam = NodeSerializer.ReduceProject(steam, str)
        Next

        Return steam
    End Function



End Module
