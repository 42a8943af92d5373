' Holds form event handlers that rescale five value controls by a unit factor and switch groups of
' controls according to another control's state. EnableDockingPane reads a unit name from one
' control, asks SearchDialog for its factor, and gives each of five controls a base value divided
' by that factor. SearchDialog walks an ordered chain of comparisons and returns the factor of the
' first matching unit, or a fallback. EnableRegistry, EditVector and ShowResource each read one
' control through RegistryDictionary.ReduceProject and pass one Boolean per dependent control to
' StubSet.ReduceProject, with separate DriveQueue entries for each outcome.
Partial Class StreamLayout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegates entirely to DeviceAttribute.ReduceProject, passing the form itself.
    ''' </summary>
    Private Sub ExtractAction(ByVal sender As Object, ByVal e As System.EventArgs)
        DeviceAttribute.ReduceProject(Me)
    End Sub

    Private Sub EnableDockingPane(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The unit name is read once, so all five SearchDialog calls below receive the same input.
        Dim unitName As String = ViewInfo.ReduceProject(GenerateControl())
        ' Each line divides a base value from DriveQueue.aaa by the unit's factor, passes the
        ' quotient through FunctionProvider.ReduceProject and hands the result with one control to
        ' ActionQueue.ReduceProject; with a base of 10 and a factor of 2 the quotient is 5.
        ' Because the division is Double, a factor of 0 yields Infinity or NaN rather than an
        ' exception.
        ActionQueue.ReduceProject(SearchResource(), FunctionProvider.ReduceProject(DriveQueue.aaa(146164) / SearchDialog(unitName)))
        ActionQueue.ReduceProject(ExitFunction(), FunctionProvider.ReduceProject(DriveQueue.aaa(146172) / SearchDialog(unitName)))
        ActionQueue.ReduceProject(EnableSolution(), FunctionProvider.ReduceProject(DriveQueue.aaa(146180) / SearchDialog(unitName)))
        ActionQueue.ReduceProject(SelectView(), FunctionProvider.ReduceProject(DriveQueue.aaa(146188) / SearchDialog(unitName)))
        ' Unlike the other four targets, this one is the field txtLenghtCoord rather than a method
        ' result.
        ActionQueue.ReduceProject(txtLenghtCoord, FunctionProvider.ReduceProject(DriveQueue.aaa(146196) / SearchDialog(unitName)))
    End Sub

    ''' <summary>
    ''' Maps a unit name to a Double factor by testing it against thirteen candidates in a fixed
    ''' order.
    ''' </summary>
    Public Function SearchDialog(ByVal o As String) As Double
        Dim factor As Double
        Dim unitName As String = o
        ' Each test passes unitName, a candidate string from OutlineProvider.ReduceProject and a
        ' Boolean flag to DeviceLoader.ReduceProject, then compares the result with a DriveQueue
        ' value. The first test that holds sets factor and skips the rest, so a name satisfying
        ' two tests gets the earlier branch's factor.
        If DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38276), DriveQueue.ReduceProject(146204) <> 0) = DriveQueue.ReduceProject(146208) Then
            factor = DriveQueue.aaa(146212)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38287), DriveQueue.ReduceProject(146220) <> 0) = DriveQueue.ReduceProject(146224) Then
            factor = DriveQueue.aaa(146228)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38298), DriveQueue.ReduceProject(146236) <> 0) = DriveQueue.ReduceProject(146240) Then
            factor = DriveQueue.aaa(146244)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38309), DriveQueue.ReduceProject(146252) <> 0) = DriveQueue.ReduceProject(146256) Then
            factor = DriveQueue.aaa(146260)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38322), DriveQueue.ReduceProject(146268) <> 0) = DriveQueue.ReduceProject(146272) Then
            factor = DriveQueue.aaa(146276)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38335), DriveQueue.ReduceProject(146284) <> 0) = DriveQueue.ReduceProject(146288) Then
            factor = DriveQueue.aaa(146292)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38348), DriveQueue.ReduceProject(146300) <> 0) = DriveQueue.ReduceProject(146304) Then
            factor = DriveQueue.aaa(146308)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38363), DriveQueue.ReduceProject(146316) <> 0) = DriveQueue.ReduceProject(146320) Then
            factor = DriveQueue.aaa(146324)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38378), DriveQueue.ReduceProject(146332) <> 0) = DriveQueue.ReduceProject(146336) Then
            factor = DriveQueue.aaa(146340)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38393), DriveQueue.ReduceProject(146348) <> 0) = DriveQueue.ReduceProject(146352) Then
            factor = DriveQueue.aaa(146356)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38410), DriveQueue.ReduceProject(146364) <> 0) = DriveQueue.ReduceProject(146368) Then
            factor = DriveQueue.aaa(146372)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38427), DriveQueue.ReduceProject(146380) <> 0) = DriveQueue.ReduceProject(146384) Then
            factor = DriveQueue.aaa(146388)
        ElseIf DeviceLoader.ReduceProject(unitName, OutlineProvider.ReduceProject(38444), DriveQueue.ReduceProject(146396) <> 0) = DriveQueue.ReduceProject(146400) Then
            factor = DriveQueue.aaa(146404)
        Else
            factor = DriveQueue.aaa(146412)
        End If
        Return factor
    End Function

    Private Sub EnableRegistry(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The two outcomes use separate DriveQueue entries for every control, so each control's
        ' flag can be set independently per outcome rather than one flag simply being inverted.
        If RegistryDictionary.ReduceProject(BuildSelection()) Then
            ' The comparison with 0 turns each fetched number into a Boolean: any nonzero value
            ' gives True, zero gives False.
            StubSet.ReduceProject(ShowStream(), DriveQueue.ReduceProject(146420) <> 0)
            StubSet.ReduceProject(GenerateDialog(), DriveQueue.ReduceProject(146424) <> 0)
            StubSet.ReduceProject(JoinBookmark(), DriveQueue.ReduceProject(146428) <> 0)
            StubSet.ReduceProject(CopyAssistant(), DriveQueue.ReduceProject(146432) <> 0)
        Else
            StubSet.ReduceProject(ShowStream(), DriveQueue.ReduceProject(146436) <> 0)
            StubSet.ReduceProject(GenerateDialog(), DriveQueue.ReduceProject(146440) <> 0)
            StubSet.ReduceProject(JoinBookmark(), DriveQueue.ReduceProject(146444) <> 0)
            StubSet.ReduceProject(CopyAssistant(), DriveQueue.ReduceProject(146448) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as EnableRegistry, driven by the state read from DeployNode() and applied to
    ''' four other controls.
    ''' </summary>
    Private Sub EditVector(ByVal sender As Object, ByVal e As System.EventArgs)
        If RegistryDictionary.ReduceProject(DeployNode()) Then
            StubSet.ReduceProject(EditCommand(), DriveQueue.ReduceProject(146452) <> 0)
            StubSet.ReduceProject(CleanMethod(), DriveQueue.ReduceProject(146456) <> 0)
            StubSet.ReduceProject(ViewXmlFile(), DriveQueue.ReduceProject(146460) <> 0)
            StubSet.ReduceProject(ExitOutline(), DriveQueue.ReduceProject(146464) <> 0)
        Else
            StubSet.ReduceProject(EditCommand(), DriveQueue.ReduceProject(146468) <> 0)
            StubSet.ReduceProject(CleanMethod(), DriveQueue.ReduceProject(146472) <> 0)
            StubSet.ReduceProject(ViewXmlFile(), DriveQueue.ReduceProject(146476) <> 0)
            StubSet.ReduceProject(ExitOutline(), DriveQueue.ReduceProject(146480) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Two-control form of the same pattern; changing one outcome's behaviour means editing that
    ''' branch's own pair of DriveQueue entries.
    ''' </summary>
    Private Sub ShowResource(ByVal sender As Object, ByVal e As System.EventArgs)
        If RegistryDictionary.ReduceProject(AttachComponent()) Then
            StubSet.ReduceProject(InsertOutline(), DriveQueue.ReduceProject(146484) <> 0)
            StubSet.ReduceProject(PrintDatabase(), DriveQueue.ReduceProject(146488) <> 0)
        Else
            StubSet.ReduceProject(InsertOutline(), DriveQueue.ReduceProject(146492) <> 0)
            StubSet.ReduceProject(PrintDatabase(), DriveQueue.ReduceProject(146496) <> 0)
        End If
    End Sub
End Class
