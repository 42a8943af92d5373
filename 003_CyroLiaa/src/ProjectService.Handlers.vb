' Event handlers on this form compute values from the form's own members, look up numbers through
' SolutionSite, and pass results to helper classes together with their targets. One handler turns
' a string into a divisor through SearchDialog and uses it to scale five looked-up values before
' applying each to its target. Three others test a condition and choose one of two sets of
' Booleans for two or four items.
Partial Public Class ProjectService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the form itself, not any single member, to ImageManager.ReduceProject; the handler
    ''' has no other step.
    ''' </summary>
    Private Sub ExtractAction(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub EnableDockingPane(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        ' The string is computed once here and reused as the SearchDialog argument on all five
        ' lines below, so every divisor comes from the same input.
        Dim strChrTemp As String = ConditionResolver.ReduceProject(GenerateControl())
        ' Each line divides a value from SolutionSite.aaa by SearchDialog's result and passes the
        ' quotient through MenuItemService.ReduceProject. It then hands that with its target to
        ' ConditionLayout.ReduceProject. SearchDialog is re-run on each line with the same string,
        ' and the five lookup keys step by 8, from 146172 to 146204.
        ConditionLayout.ReduceProject(SearchResource(), MenuItemService.ReduceProject(SolutionSite.aaa(146172) / SearchDialog(strChrTemp)))
        ConditionLayout.ReduceProject(ExitFunction(), MenuItemService.ReduceProject(SolutionSite.aaa(146180) / SearchDialog(strChrTemp)))
        ConditionLayout.ReduceProject(EnableSolution(), MenuItemService.ReduceProject(SolutionSite.aaa(146188) / SearchDialog(strChrTemp)))
        ConditionLayout.ReduceProject(SelectView(), MenuItemService.ReduceProject(SolutionSite.aaa(146196) / SearchDialog(strChrTemp)))
        ' Unlike the four targets above, which come from method calls, this target is the member
        ' txtLenghtCoord used directly.
        ConditionLayout.ReduceProject(txtLenghtCoord, MenuItemService.ReduceProject(SolutionSite.aaa(146204) / SearchDialog(strChrTemp)))
    End Sub

    ''' <summary>
    ''' Tests the string against thirteen candidates in order and returns the SolutionSite.aaa value
    ''' paired with the first test that holds. Later tests are skipped once one holds, so if two
    ''' candidates would both match, the earlier one wins.
    ''' </summary>
    Public Function SearchDialog(ByVal strChrTemp As String) As Double
        ' Each test calls DomainManager.ReduceProject with the string, a candidate from
        ' VectorDesigner.ReduceProject, and a Boolean made by comparing a looked-up number with
        ' zero. It then compares that result with another looked-up value.
        If DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38285), SolutionSite.ReduceProject(146212) <> 0) = SolutionSite.ReduceProject(146216) Then
            Return SolutionSite.aaa(146220)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38296), SolutionSite.ReduceProject(146228) <> 0) = SolutionSite.ReduceProject(146232) Then
            Return SolutionSite.aaa(146236)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38307), SolutionSite.ReduceProject(146244) <> 0) = SolutionSite.ReduceProject(146248) Then
            Return SolutionSite.aaa(146252)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38318), SolutionSite.ReduceProject(146260) <> 0) = SolutionSite.ReduceProject(146264) Then
            Return SolutionSite.aaa(146268)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38331), SolutionSite.ReduceProject(146276) <> 0) = SolutionSite.ReduceProject(146280) Then
            Return SolutionSite.aaa(146284)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38344), SolutionSite.ReduceProject(146292) <> 0) = SolutionSite.ReduceProject(146296) Then
            Return SolutionSite.aaa(146300)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38357), SolutionSite.ReduceProject(146308) <> 0) = SolutionSite.ReduceProject(146312) Then
            Return SolutionSite.aaa(146316)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38372), SolutionSite.ReduceProject(146324) <> 0) = SolutionSite.ReduceProject(146328) Then
            Return SolutionSite.aaa(146332)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38387), SolutionSite.ReduceProject(146340) <> 0) = SolutionSite.ReduceProject(146344) Then
            Return SolutionSite.aaa(146348)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38402), SolutionSite.ReduceProject(146356) <> 0) = SolutionSite.ReduceProject(146360) Then
            Return SolutionSite.aaa(146364)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38419), SolutionSite.ReduceProject(146372) <> 0) = SolutionSite.ReduceProject(146376) Then
            Return SolutionSite.aaa(146380)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38436), SolutionSite.ReduceProject(146388) <> 0) = SolutionSite.ReduceProject(146392) Then
            Return SolutionSite.aaa(146396)
        ElseIf DomainManager.ReduceProject(strChrTemp, VectorDesigner.ReduceProject(38453), SolutionSite.ReduceProject(146404) <> 0) = SolutionSite.ReduceProject(146408) Then
            Return SolutionSite.aaa(146412)
        Else
            ' Reached only when none of the thirteen tests hold, so any string, including one
            ' matching no candidate, still yields a value.
            Return SolutionSite.aaa(146420)
        End If
    End Function

    Private Sub EnableRegistry(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' LineEditor.ReduceProject on BuildSelection chooses the branch. Both branches call
        ' AddinSet.ReduceProject on the same four items in the same order and differ only in the
        ' lookup keys that feed the Booleans.
        If LineEditor.ReduceProject(BuildSelection()) Then
            ' Each Boolean is True exactly when SolutionSite.ReduceProject returns a nonzero
            ' number for its key; for example, a return of 0 gives False.
            AddinSet.ReduceProject(ShowStream(), SolutionSite.ReduceProject(146428) <> 0)
            AddinSet.ReduceProject(GenerateDialog(), SolutionSite.ReduceProject(146432) <> 0)
            AddinSet.ReduceProject(JoinBookmark(), SolutionSite.ReduceProject(146436) <> 0)
            AddinSet.ReduceProject(CopyAssistant(), SolutionSite.ReduceProject(146440) <> 0)
        Else
            AddinSet.ReduceProject(ShowStream(), SolutionSite.ReduceProject(146444) <> 0)
            AddinSet.ReduceProject(GenerateDialog(), SolutionSite.ReduceProject(146448) <> 0)
            AddinSet.ReduceProject(JoinBookmark(), SolutionSite.ReduceProject(146452) <> 0)
            AddinSet.ReduceProject(CopyAssistant(), SolutionSite.ReduceProject(146456) <> 0)
        End If
    End Sub

    Private Sub EditVector(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same pattern as EnableRegistry, with the condition from DeployNode picking either keys
        ' 146460 to 146472 or keys 146476 to 146488 for the four items.
        If LineEditor.ReduceProject(DeployNode()) Then
            AddinSet.ReduceProject(EditCommand(), SolutionSite.ReduceProject(146460) <> 0)
            AddinSet.ReduceProject(CleanMethod(), SolutionSite.ReduceProject(146464) <> 0)
            AddinSet.ReduceProject(ViewXmlFile(), SolutionSite.ReduceProject(146468) <> 0)
            AddinSet.ReduceProject(ExitOutline(), SolutionSite.ReduceProject(146472) <> 0)
        Else
            AddinSet.ReduceProject(EditCommand(), SolutionSite.ReduceProject(146476) <> 0)
            AddinSet.ReduceProject(CleanMethod(), SolutionSite.ReduceProject(146480) <> 0)
            AddinSet.ReduceProject(ViewXmlFile(), SolutionSite.ReduceProject(146484) <> 0)
            AddinSet.ReduceProject(ExitOutline(), SolutionSite.ReduceProject(146488) <> 0)
        End If
    End Sub

    Private Sub ShowResource(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same two-branch pattern with only two items: the condition comes from AttachComponent,
        ' and keys 146492 to 146496 or 146500 to 146504 supply the Booleans.
        If LineEditor.ReduceProject(AttachComponent()) Then
            AddinSet.ReduceProject(InsertOutline(), SolutionSite.ReduceProject(146492) <> 0)
            AddinSet.ReduceProject(PrintDatabase(), SolutionSite.ReduceProject(146496) <> 0)
        Else
            AddinSet.ReduceProject(InsertOutline(), SolutionSite.ReduceProject(146500) <> 0)
            AddinSet.ReduceProject(PrintDatabase(), SolutionSite.ReduceProject(146504) <> 0)
        End If
    End Sub

End Class
