''' <summary>
''' Keeps one ViewQueue that both NavigateCondition overloads share, along with the public flag ez.
''' The three-argument overload passes any existing viewer to RegistryDictionary, then builds and
''' configures a new one and hands it to NetworkQueue. The four-argument overload updates that same
''' viewer and ends with AssemblySet.ace. It therefore has to run after the first overload has run
''' at least once; otherwise viewer is Nothing and viewer.ShowPath() throws NullReferenceException.
''' </summary>
Friend Module ActivatorSet
    Private pathHeader As Long = ConditionFactory.NavigateCondition(75576)
    Private viewer As ViewQueue
    Public ez As Object = ConditionFactory.NavigateCondition(75580) <> 0

    Public Sub NavigateCondition(ByVal caption As String, ByVal maximum As Integer, ByVal minimum As Long)
        If viewer IsNot Nothing Then
            RegistryDictionary.NavigateCondition(viewer)
        End If
        viewer = New ViewQueue()
        FunctionHelper.NavigateCondition(viewer, caption)
        viewer.vg = ConditionFactory.NavigateCondition(75524) <> 0
        ez = ConditionFactory.NavigateCondition(75528) <> 0
        Component.NavigateCondition(viewer.ShowPath(), ConditionFactory.NavigateCondition(75532))
        AspectSettings.NavigateCondition(viewer.ShowPath(), maximum)
        DriveResolver.NavigateCondition(viewer.ShowPath(), CInt(minimum))
        NetworkQueue.NavigateCondition(viewer)
    End Sub

    Public Sub NavigateCondition(ByVal caption As String, ByVal maximum As Integer, ByVal minimum As Long, ByVal value As Long)
        FunctionHelper.NavigateCondition(viewer, caption)
        AspectSettings.NavigateCondition(viewer.ShowPath(), maximum)
        DriveResolver.NavigateCondition(viewer.ShowPath(), CInt(minimum))
        Try
            ' If applying value throws, the exception goes to OutlineQueue and minimum is applied
            ' in its place before CommandProvider runs.
            Component.NavigateCondition(viewer.ShowPath(), CInt(value))
        Catch ex As Exception
            OutlineQueue.NavigateCondition(ex)
            Component.NavigateCondition(viewer.ShowPath(), CInt(minimum))
            CommandProvider.NavigateCondition()
        End Try
        If viewer.vg Then
            ez = ConditionFactory.NavigateCondition(75572) <> 0
        End If
        AssemblySet.ace()
    End Sub
End Module
