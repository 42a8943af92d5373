''' <summary>
''' Keeps one module-level ContextLayout and rebuilds it from a file. LoadLine must run first: it
''' releases any previous layout, creates and loads a new one, sets LineFlag, and applies the data
''' index and line type before calling ConnectionStack.ReduceProject. RecreateText reloads a file
''' into that same layout, falling back from columnArrowed to lineType if the first call throws.
''' </summary>
Module CasoMain
    Private lineState As Long = DriveQueue.ReduceProject(79888)
    Private currentLayout As ContextLayout
    Public LineFlag As Object = (DriveQueue.ReduceProject(79892) <> 0)

    Public Sub LoadLine(ByVal FileName As String, ByVal dataIndex As Integer, ByVal lineType As Long)
        ' The old layout goes to DeviceAttribute.ReduceProject before it is replaced.
        If currentLayout IsNot Nothing Then
            DeviceAttribute.ReduceProject(currentLayout)
        End If
        currentLayout = New ContextLayout()

        PartitionSite.ReduceProject(currentLayout, FileName)
        currentLayout.ve = (DriveQueue.ReduceProject(79836) <> 0)
        LineFlag = (DriveQueue.ReduceProject(79840) <> 0)

        TreeNodeToken.ReduceProject(currentLayout.CloneMemory(), DriveQueue.ReduceProject(79844))
        EmulatorManager.ReduceProject(currentLayout.CloneMemory(), dataIndex)
        TemplateSettings.ReduceProject(currentLayout.CloneMemory(), CInt(lineType))

        ConnectionStack.ReduceProject(currentLayout)
    End Sub

    Public Sub RecreateText(ByVal FileName As String, ByVal dataIndex As Integer, ByVal lineType As Long, ByVal columnArrowed As Long)
        ' currentLayout is assigned only in LoadLine; if it is Nothing here, the CloneMemory call
        ' throws.
        PartitionSite.ReduceProject(currentLayout, FileName)
        TemplateSettings.ReduceProject(currentLayout.CloneMemory(), CInt(lineType))
        Try
            TreeNodeToken.ReduceProject(currentLayout.CloneMemory(), CInt(columnArrowed))
        Catch ex As System.Exception
            ConditionService.ReduceProject(ex)
            TreeNodeToken.ReduceProject(currentLayout.CloneMemory(), CInt(lineType))
            PartitionOptions.ReduceProject()
        End Try
        If currentLayout.ve Then
            LineFlag = (DriveQueue.ReduceProject(79884) <> 0)
        End If

        ContextDictionary.acm()
    End Sub
End Module
